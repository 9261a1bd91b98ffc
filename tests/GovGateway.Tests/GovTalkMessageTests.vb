Imports System.Xml.Linq
Imports MSXML2
Imports Xunit

''' <summary>
''' clsGovTalkMessage.Initialise builds the GovTalk envelope header from a late-bound data object,
''' which the caller fills as NORSAVEL's clsGovTalkData is filled for a submission.
''' </summary>
Public Class GovTalkMessageTests

  ''' <summary>The members Initialise reads from NORSAVEL's data object.</summary>
  Public Class GovTalkData
    Public Property EnvelopeVersion As String = "2.0"
    Public Property MessageClass As String
    Public Property MessageQualifier As Object = modEnums.GovMsgQualifier.GovMsgQualifierRequest
    Public Property MessageFunction As Object = modEnums.GovMsgFunction.GovMsgFunctionSubmit
    Public Property Transformation As Integer = modEnums.GovMsgTransformation.GovMsgTransformationXML
    Public Property GatewayTest As Integer = 1
    Public Property FBIType As Integer
    Public Property AuthSenderId As String = "SENDER01"
    Public Property AuthMethod As Integer = modEnums.GovMsgMethod.GovMsgMethodClear
    Public Property AuthRole As Integer = modEnums.GovMsgRole.GovMsgRolePrincipal
    Public Property AuthValue As String = "secret"
    Public Property EmailAddress As String = ""
    Public Property TaxOfficeNumber As String = "123"
    Public Property TaxOfficeReference As String = "AB456"
    Public Property Organisation As String = "IR"
    Public Property ChannelURI As String = "0150"
    Public Property ChannelProduct As String = "Payroll"
    Public Property ChannelVersion As String = "1"
    Public Property TimeStamp As String = ""
  End Class

  Private Shared ReadOnly ns As XNamespace = "http://www.govtalk.gov.uk/CM/envelope"

  Private Shared Function Build(data As GovTalkData) As XElement
    Dim root As IXMLDOMElement = Nothing
    Dim doc As DOMDocument30 = Nothing
    Assert.True(New clsGovTalkMessage().Initialise(data, root, doc))
    Assert.Equal("GovTalkMessage", root.nodeName)
    Return XDocument.Parse(doc.xml).Root
  End Function

  Private Shared Function Text(root As XElement, ParamArray path As String()) As String
    Dim node As XElement = root
    For Each name As String In path
      node = node.Element(ns + name)
    Next
    Return node.Value
  End Function

  <Fact>
  Public Sub RtiFpsEnvelopeCarriesHeaderKeysAndRouting()
    Dim root As XElement = Build(New GovTalkData With {.MessageClass = "HMRC-PAYE-RTI-FPS",
      .FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS, .TimeStamp = "2018-04-06T10:00:00"})

    Assert.Equal("2.0", Text(root, "EnvelopeVersion"))
    Assert.Equal("HMRC-PAYE-RTI-FPS", Text(root, "Header", "MessageDetails", "Class"))
    Assert.Equal("request", Text(root, "Header", "MessageDetails", "Qualifier"))
    Assert.Equal("submit", Text(root, "Header", "MessageDetails", "Function"))
    Assert.Equal("XML", Text(root, "Header", "MessageDetails", "Transformation"))
    Assert.Equal("1", Text(root, "Header", "MessageDetails", "GatewayTest"))
    Assert.NotNull(root.Element(ns + "Header").Element(ns + "MessageDetails").Element(ns + "GatewayTimestamp"))
    Assert.Equal("SENDER01", Text(root, "Header", "SenderDetails", "IDAuthentication", "SenderID"))
    Assert.Equal("clear", Text(root, "Header", "SenderDetails", "IDAuthentication", "Authentication", "Method"))
    Assert.Equal("principal", Text(root, "Header", "SenderDetails", "IDAuthentication", "Authentication", "Role"))
    Assert.Equal("secret", Text(root, "Header", "SenderDetails", "IDAuthentication", "Authentication", "Value"))
    Assert.Null(root.Element(ns + "Header").Element(ns + "SenderDetails").Element(ns + "EmailAddress"))
    Dim keys = root.Element(ns + "GovTalkDetails").Element(ns + "Keys").Elements(ns + "Key").ToList()
    Assert.Equal({"TaxOfficeNumber:123", "TaxOfficeReference:AB456"}, keys.Select(Function(k) k.@Type & ":" & k.Value))
    Assert.Equal("IR", Text(root, "GovTalkDetails", "TargetDetails", "Organisation"))
    Assert.Equal("0150", Text(root, "GovTalkDetails", "ChannelRouting", "Channel", "URI"))
    Assert.Equal("Payroll", Text(root, "GovTalkDetails", "ChannelRouting", "Channel", "Product"))
    Assert.Equal("2018-04-06T10:00:00", Text(root, "GovTalkDetails", "ChannelRouting", "Timestamp"))
  End Sub

  <Fact>
  Public Sub FbiSubmissionAddsEmailAndLeavesOutTimestampItHasNot()
    Dim root As XElement = Build(New GovTalkData With {.MessageClass = "IR-CIS-CIS300MR",
      .FBIType = modEnums.qgFBIType.qgFBICISMonthly, .TimeStamp = "2018-04-06T10:00:00",
      .EmailAddress = "payroll@example.com", .GatewayTest = 0})

    Assert.Equal("IR-CIS-CIS300MR", Text(root, "Header", "MessageDetails", "Class"))
    Assert.Equal("0", Text(root, "Header", "MessageDetails", "GatewayTest"))
    Assert.Equal("payroll@example.com", Text(root, "Header", "SenderDetails", "EmailAddress"))
    ' CIS monthly returns are not among the types whose routing carries a timestamp.
    Assert.Null(root.Element(ns + "GovTalkDetails").Element(ns + "ChannelRouting").Element(ns + "Timestamp"))
  End Sub

  <Fact>
  Public Sub RtiEasLeavesOutGatewayTimestamp()
    Dim root As XElement = Build(New GovTalkData With {.MessageClass = "HMRC-PAYE-RTI-EAS",
      .FBIType = modEnums.qgFBIType.qgFBI_RTI_EAS})

    Assert.Null(root.Element(ns + "Header").Element(ns + "MessageDetails").Element(ns + "GatewayTimestamp"))
    ' An RTI type with no timestamp supplied gets no Timestamp either.
    Assert.Null(root.Element(ns + "GovTalkDetails").Element(ns + "ChannelRouting").Element(ns + "Timestamp"))
  End Sub

  <Fact>
  Public Sub UnknownEnumValueGivesEmptyElementAndBadValueRaises()
    Dim root As XElement = Build(New GovTalkData With {.MessageClass = "IR-PAYE-EOY", .MessageQualifier = 99, .MessageFunction = 42})
    Assert.Equal("", Text(root, "Header", "MessageDetails", "Qualifier"))
    Assert.Equal("", Text(root, "Header", "MessageDetails", "Function"))

    Dim doc As DOMDocument30 = Nothing
    ' A value that is no number fails in the builder, whose handler raises it on out of Initialise.
    Assert.Throws(Of InvalidCastException)(Sub() Call New clsGovTalkMessage().Initialise(New GovTalkData With {.MessageQualifier = "request"}, Nothing, doc))
  End Sub

End Class
