' Talks to the pension provider's portal over HTTPS in a fixed sequence. authenticate gets an
' OAuth bearer token, using the first matching company record's PhoneNumber as the username.
' submitPapdisXml serializes a PAPDIS document to XML and uploads it with that token. getStatus
' and getValidationErrors then query by the correlation ID the upload returned. Each call builds
' its own HttpWebRequest and parses the JSON reply with JavaScriptSerializer; no method reads or
' writes the class fields, so the caller must carry the authentication and upload results from one
' step to the next.
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Web.Script.Serialization
Imports System.Text

Namespace GenLifePension

Public Class GenLifeTransaction
   Public lngPKGenLifeTransaction As Int32
   Public strStatus As String
   Public intHttpStatusCode As Int32
   Public intRefreshToken As String
   Public strResourceServerURI As String


#Region "DB Methods"

   Function insertGenLifeTransaction() As Boolean

      Return True

   End Function

   Function getGenLifeTransaction() As GenLifeTransaction

      Return New GenLifeTransaction

   End Function

#End Region

#Region "API Methods"

   Public Function authenticate(ByVal vintPKCompany As Integer) As GenLifeAuthenticationResponse

      Dim objCompanys As New VELRERIX.clsCompanys
      Dim objGenLifeAuthenticationResponse As New GenLifeAuthenticationResponse
      Dim strUrl As String = ""
      Dim strBody As String = ""

      If gobjVELRERIX.TorteTecSelectEntity("Company", vintPKCompany, objCompanys) Then

         Dim strPortalUserName As String = ""
         ' The Count check guards the objCompanys(1) lookup; only that entry's PhoneNumber is
         ' sent, as the username.
         If objCompanys.Count >= 1 Then

            strPortalUserName = objCompanys(1).PhoneNumber

            ' The credentials go in the POST body, not the URL, so they are not logged with it.
            strUrl = "https://test.genlifeuk.com/pensions-portal/oauth/token"
            ' strPortalUserName is concatenated without URL encoding, so it must not contain &, =
            ' or + to reach the server unchanged in this form-urlencoded body.
            strBody = "grant_type=password" + _
                             "&client_id=YOUR_CLIENT_ID" + _
                             "&client_secret=YOUR_CLIENT_SECRET" + _
                             "&username=" + strPortalUserName + _
                              "&password=YOUR_PASSWORD" + _
                              "&scope=default"

         End If

      End If

      Dim objRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strUrl)
      objRequest.Method = "POST"
      objRequest.ContentType = "application/x-www-form-urlencoded"
      ' ContentLength must be the UTF-8 byte count, not the character count, and must be set
      ' before GetRequestStream is called.
      Dim bodyBytes() As Byte = Encoding.UTF8.GetBytes(strBody)
      objRequest.ContentLength = bodyBytes.Length
      Using objRequestStream As IO.Stream = objRequest.GetRequestStream()
         objRequestStream.Write(bodyBytes, 0, bodyBytes.Length)
      End Using

      Dim objResponse As System.Net.HttpWebResponse = objRequest.GetResponse()

      If objResponse.StatusCode = System.Net.HttpStatusCode.OK Then
         Dim sr = New System.IO.StreamReader(objResponse.GetResponseStream())
         Dim strResults As String = sr.ReadToEnd()
         Dim objJavaScriptSerializer = New JavaScriptSerializer()

         ' For a JSON object DeserializeObject returns a Dictionary(Of String, Object), so each
         ' lookup below throws KeyNotFoundException if the reply lacks that key;
         ' resource-server-uri is hyphenated, unlike the other keys.
         Dim objDeserializedEntity As Object = objJavaScriptSerializer.DeserializeObject(strResults)

         objGenLifeAuthenticationResponse.intExpiresInSeconds = Convert.ToInt32(objDeserializedEntity("expires_in"))
         objGenLifeAuthenticationResponse.strAccessToken = objDeserializedEntity("access_token")
         objGenLifeAuthenticationResponse.strRefreshToken = objDeserializedEntity("refresh_token")
         objGenLifeAuthenticationResponse.strResourceServerURI = objDeserializedEntity("resource-server-uri")
         objGenLifeAuthenticationResponse.strScope = objDeserializedEntity("scope")
         objGenLifeAuthenticationResponse.strTokenType = objDeserializedEntity("token_type")

      Else


      End If

      Return objGenLifeAuthenticationResponse

   End Function

   ''' <summary>
   ''' Serializes the document, posts it with the access token from authenticate, and returns the
   ''' correlation ID, status and timestamps from the JSON reply; getStatus and getValidationErrors
   ''' need that correlation ID.
   ''' </summary>
   Public Function submitPapdisXml(ByVal objGenLifeAuthenticationResponse As GenLifeAuthenticationResponse, ByVal vobjPapdisDocument As NORSAVEL.PAPDISDocument) As GenLifeUploadResponse

      Dim objGenLifeUploadResponse As New GenLifeUploadResponse

      ' Exceptions are caught below, so the caller gets the response object back rather than an
      ' exception; its fields are filled only in the OK branch.
      Try

         Dim strUrl As String = "https://test.genlifeuk.com/pensions-portal/api/papdis/v1.0/upload"

         Dim objstringwriter As New System.IO.StringWriter
         Dim objwriter As XmlWriter = XmlWriter.Create(objstringwriter)

         ' Mapping the empty prefix to the empty namespace keeps XmlSerializer from adding xsi and
         ' xsd declarations to the root element.
         Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces()
         ns.Add("", "")
         Dim serializer As New XmlSerializer(vobjPapdisDocument.GetType(), "http://www.papdis.org/schema/PAPDISDocument/v1")
         serializer.Serialize(objwriter, vobjPapdisDocument, ns)


         ' These replacements run over the whole text, element values included, so data containing
         ' strExit, utf-16, q1: or :q1 is changed too. StringWriter makes XmlWriter declare
         ' utf-16, which is rewritten to utf-8 to match the bytes sent below.
         Dim strXMLString As String = objstringwriter.ToString()
         strXMLString = strXMLString.Replace("strExit", "Exit")
         strXMLString = strXMLString.Replace("utf-16", "utf-8")
         strXMLString = strXMLString.Replace("q1:", "")
         strXMLString = strXMLString.Replace(":q1", "")

         Dim objRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strUrl)

         Dim objutf8 As New UTF8Encoding
         Dim bodyBytes() As Byte = objutf8.GetBytes(strXMLString)

         objRequest.Headers.Add("Authorization", "Bearer " + objGenLifeAuthenticationResponse.strAccessToken)
         objRequest.Method = "POST"
         objRequest.ContentType = "application/xml; charset=utf-8"
         objRequest.ContentLength = bodyBytes.Length
         Using objRequestStream As IO.Stream = objRequest.GetRequestStream()
            objRequestStream.Write(bodyBytes, 0, bodyBytes.Length)
         End Using

         Dim objResponse As System.Net.HttpWebResponse = objRequest.GetResponse()

         Dim objstreamreader As New IO.StreamReader(objResponse.GetResponseStream())

         Dim strJson As String
         Using objstreamreader
            strJson = objstreamreader.ReadToEnd()
         End Using

         Dim objJavaScriptSerializer = New JavaScriptSerializer()

         Dim objGenLifeErrorResponse As New GenLifeErrorResponse

         Dim objDeserializedEntity As Object = objJavaScriptSerializer.DeserializeObject(strJson)

         If objResponse.StatusCode = System.Net.HttpStatusCode.OK Then
            objGenLifeUploadResponse.strAeCorrelationId = objDeserializedEntity("aeCorrelationId")

            objGenLifeUploadResponse.strStatus = objDeserializedEntity("status")

            objGenLifeUploadResponse.strAeTimestamp = objDeserializedEntity("aeTimestamp")

            objGenLifeUploadResponse.strSuccessTimestamp = objDeserializedEntity("successTimestamp")
         Else
            objGenLifeErrorResponse.strError = objDeserializedEntity("error")

            objGenLifeErrorResponse.strErrorDescription = objDeserializedEntity("error_description")

         End If

      Catch objException As Exception


      End Try

      Return objGenLifeUploadResponse

   End Function

   ''' <summary>
   ''' Asks for the status of an earlier upload by its strAeCorrelationId, with a bearer token such
   ''' as strAccessToken from authenticate; no request body is sent. The result is a new
   ''' GenLifeUploadResponse, not the object passed in.
   ''' </summary>
   Public Function getStatus(ByVal objGenLifeUploadResponse As GenLifeUploadResponse, ByVal strAuthenticationToken As String) As GenLifeUploadResponse

      Dim objGenLifeAuthenticationResponse As New GenLifeAuthenticationResponse

      Dim strUrl As String = "https://test.genlifeuk.com/pensions-portal/api/papdis/status/" + CStr(objGenLifeUploadResponse.strAeCorrelationId)
      Dim objRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strUrl)


      objRequest.Headers.Add("Authorization", "Bearer " + strAuthenticationToken)
      objRequest.Method = "POST"
      objRequest.ContentType = "application/xml; charset=utf-8"

      Dim objResponse As System.Net.HttpWebResponse = objRequest.GetResponse()

      Dim strJson As String
      Using sr = New System.IO.StreamReader(objResponse.GetResponseStream())
         strJson = sr.ReadToEnd()
      End Using

      Dim objJavaScriptSerializer As New JavaScriptSerializer
      Dim objGenLifeStatusResponse As New GenLifeUploadResponse
      Dim objGenLifeErrorResponse As New GenLifeErrorResponse

      Dim objDeserializedEntity As Object = objJavaScriptSerializer.DeserializeObject(strJson)

      If objResponse.StatusCode = System.Net.HttpStatusCode.OK Then
         objGenLifeStatusResponse.strAeCorrelationId = objDeserializedEntity("aeCorrelationId")

         objGenLifeStatusResponse.strStatus = objDeserializedEntity("status")

         objGenLifeStatusResponse.strAeTimestamp = objDeserializedEntity("aeTimestamp")

         objGenLifeStatusResponse.strSuccessTimestamp = objDeserializedEntity("successTimestamp")
      Else

         objGenLifeErrorResponse.strError = objDeserializedEntity("error")
         objGenLifeErrorResponse.strErrorDescription = objDeserializedEntity("error_description")

      End If

      Return objGenLifeStatusResponse

   End Function

   ''' <summary>
   ''' Requests the validation errors for an upload by its correlation ID and returns the reply's
   ''' raw JSON text.
   ''' </summary>
   Public Function getValidationErrors(ByVal objGenLifeStatusResponse As GenLifeUploadResponse, ByVal strAuthenticationToken As String) As String

      Dim objGenLifeAuthenticationResponse As New GenLifeAuthenticationResponse

      Dim strUrl As String = "https://test.genlifeuk.com/pensions-portal/api/papdis/errors/" + CStr(objGenLifeStatusResponse.strAeCorrelationId)
      Dim objRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strUrl)


      objRequest.Headers.Add("Authorization", "Bearer " + strAuthenticationToken)
      objRequest.Method = "POST"
      objRequest.ContentType = "application/xml; charset=utf-8"

      Dim objResponse As System.Net.HttpWebResponse = objRequest.GetResponse()

      Dim strJson As String
      Using sr = New System.IO.StreamReader(objResponse.GetResponseStream())
         strJson = sr.ReadToEnd()
      End Using

      Dim objJavaScriptSerializer As New JavaScriptSerializer
      Dim objGenLifeErrorResponse As New GenLifeErrorResponse
      Dim objGenLifeValidationErrorsResponse As GenLifeValidationErrorsResponse

      If objResponse.StatusCode = System.Net.HttpStatusCode.OK Then
         objGenLifeValidationErrorsResponse = objJavaScriptSerializer.Deserialize(Of GenLifeValidationErrorsResponse)(strJson)

      Else


      End If

      Return strJson

   End Function

   ''' <summary>
   ''' Loads the XML file at the given path, removes each element with no non-whitespace text
   ''' anywhere beneath it, and returns the remaining markup.
   ''' </summary>
   Protected Function RemoveEmptyXMLElements(ByVal XMLFile As String) As String

      Dim resultStr1 As String = String.Empty

      Try
         Dim doc As New XmlDocument()
         ' With no resolver, DTDs and external entities named in the file are not fetched.
         doc.XmlResolver = Nothing
         doc.Load(XMLFile)

         ' For <A><B> </B><C>x</C><D><E/></D></A>, B, D and E match and the result is
         ' <A><C>x</C></A>. Attributes are not text, so an element holding only attributes is
         ' removed as well.
         Dim xpath As String = "//*[not(descendant::text()[normalize-space()])]"

         Dim xList As XmlNodeList = doc.SelectNodes(xpath)

         ' Matches come in document order, so an outer empty element is detached before its
         ' children. Removing a child from an already detached parent still works, and a wholly
         ' empty root is removed from the document itself.
         For Each node As XmlNode In xList
            node.ParentNode.RemoveChild(node)
         Next

         resultStr1 = doc.InnerXml.ToString()

      Catch ex As Exception

         Throw ex
      End Try

      Return resultStr1.ToString()

   End Function

#End Region

End Class
End Namespace
