' Stand-in for the MSXML2 COM library: the MSXML 3.0 DOM (DOMDocument30, IXMLDOMElement, ...) over
' System.Xml. As MSXML does, the xml property writes the nodes as they were built, with no
' namespace fix-up (an "xmlns" set with setAttribute is written as it stands), each top-level node
' of a document followed by a line break; selectSingleNode matches element names as written,
' whatever their namespace.

Imports System.IO
Imports System.Text
Imports System.Xml

Public Class IXMLDOMNode

  Friend Node As XmlNode

  Friend Sub New(vxmlNode As XmlNode)
    Node = vxmlNode
  End Sub

  ''' <summary>The wrapper type that fits the node's kind; Nothing for Nothing.</summary>
  Friend Shared Function Wrap(vxmlNode As XmlNode) As IXMLDOMNode
    If vxmlNode Is Nothing Then Return Nothing
    Select Case vxmlNode.NodeType
      Case XmlNodeType.Element : Return New IXMLDOMElement(vxmlNode)
      Case XmlNodeType.Text : Return New IXMLDOMText(vxmlNode)
      Case XmlNodeType.ProcessingInstruction, XmlNodeType.XmlDeclaration : Return New IXMLDOMProcessingInstruction(vxmlNode)
      Case Else : Return New IXMLDOMNode(vxmlNode)
    End Select
  End Function

  Public ReadOnly Property nodeName As String
    Get
      Return Node.Name
    End Get
  End Property

  Public Property text As String
    Get
      Return Node.InnerText
    End Get
    Set(value As String)
      Node.InnerText = value
    End Set
  End Property

  Public ReadOnly Property xml As String
    Get
      Dim sbXML As New StringBuilder
      Serializer.Write(Node, sbXML, False)
      Return sbXML.ToString()
    End Get
  End Property

  Public ReadOnly Property childNodes As IXMLDOMNodeList
    Get
      Return New IXMLDOMNodeList(Node.ChildNodes)
    End Get
  End Property

  Public ReadOnly Property attributes As IXMLDOMNamedNodeMap
    Get
      If Node.Attributes Is Nothing Then Return Nothing
      Return New IXMLDOMNamedNodeMap(Node.Attributes)
    End Get
  End Property

  Public Function appendChild(newChild As IXMLDOMNode) As IXMLDOMNode
    Node.AppendChild(Adopt(newChild))
    Return newChild
  End Function

  Public Function insertBefore(newChild As IXMLDOMNode, Optional refChild As Object = Nothing) As IXMLDOMNode
    Dim xmlRef As XmlNode = If(TypeOf refChild Is IXMLDOMNode, CType(refChild, IXMLDOMNode).Node, Nothing)
    Node.InsertBefore(Adopt(newChild), xmlRef)
    Return newChild
  End Function

  Public Function replaceChild(newChild As IXMLDOMNode, oldChild As IXMLDOMNode) As IXMLDOMNode
    Node.ReplaceChild(Adopt(newChild), oldChild.Node)
    Return oldChild
  End Function

  ''' <summary>The first node the path finds, or Nothing. Name steps match the names as written.</summary>
  Public Function selectSingleNode(queryString As String) As IXMLDOMNode
    Return Wrap(Node.SelectSingleNode(Serializer.NamePath(queryString)))
  End Function

  ''' <summary>A node from another document is moved into this one, as MSXML allows.</summary>
  Private Function Adopt(vobjChild As IXMLDOMNode) As XmlNode
    Dim xmlOwner As XmlDocument = If(TypeOf Node Is XmlDocument, CType(Node, XmlDocument), Node.OwnerDocument)
    If vobjChild.Node.OwnerDocument IsNot xmlOwner Then
      If vobjChild.Node.ParentNode IsNot Nothing Then vobjChild.Node.ParentNode.RemoveChild(vobjChild.Node)
      vobjChild.Node = xmlOwner.ImportNode(vobjChild.Node, True)
    End If
    Return vobjChild.Node
  End Function

End Class

Public Class IXMLDOMElement
  Inherits IXMLDOMNode

  Friend Sub New(vxmlNode As XmlNode)
    MyBase.New(vxmlNode)
  End Sub

  Public Sub setAttribute(name As String, value As Object)
    CType(Node, XmlElement).SetAttribute(name, CStr(value))
  End Sub

End Class

Public Class IXMLDOMText
  Inherits IXMLDOMNode

  Friend Sub New(vxmlNode As XmlNode)
    MyBase.New(vxmlNode)
  End Sub

End Class

Public Class IXMLDOMProcessingInstruction
  Inherits IXMLDOMNode

  Friend Sub New(vxmlNode As XmlNode)
    MyBase.New(vxmlNode)
  End Sub

End Class

Public Class IXMLDOMNodeList

  Private ReadOnly mxmlNodes As XmlNodeList

  Friend Sub New(vxmlNodes As XmlNodeList)
    mxmlNodes = vxmlNodes
  End Sub

  Public ReadOnly Property length As Integer
    Get
      Return mxmlNodes.Count
    End Get
  End Property

  ''' <summary>The node at index (from 0), or Nothing past the end.</summary>
  Public Function item(index As Integer) As IXMLDOMNode
    Return IXMLDOMNode.Wrap(mxmlNodes.Item(index))
  End Function

End Class

Public Class IXMLDOMNamedNodeMap

  Private ReadOnly mxmlAttributes As XmlAttributeCollection

  Friend Sub New(vxmlAttributes As XmlAttributeCollection)
    mxmlAttributes = vxmlAttributes
  End Sub

  Public Function getNamedItem(name As String) As IXMLDOMNode
    Return IXMLDOMNode.Wrap(mxmlAttributes.GetNamedItem(name))
  End Function

End Class

Public Class IXMLDOMParseError

  Public Property errorCode As Integer
  Public Property reason As String = ""

End Class

Public Class IXMLDOMDocument
  Inherits IXMLDOMNode

  Public Sub New()
    MyBase.New(New XmlDocument())
  End Sub

  Private ReadOnly Property Document As XmlDocument
    Get
      Return CType(Node, XmlDocument)
    End Get
  End Property

  Public Property async As Boolean = True
  Public Property validateOnParse As Boolean = True
  Public Property resolveExternals As Boolean = True
  Public ReadOnly Property parseError As New IXMLDOMParseError

  Public Property preserveWhiteSpace As Boolean
    Get
      Return Document.PreserveWhitespace
    End Get
    Set(value As Boolean)
      Document.PreserveWhitespace = value
    End Set
  End Property

  Public Function createElement(tagName As String) As IXMLDOMElement
    Return New IXMLDOMElement(Document.CreateElement(tagName))
  End Function

  Public Function createTextNode(data As String) As IXMLDOMText
    Return New IXMLDOMText(Document.CreateTextNode(data))
  End Function

  ''' <summary>The target "xml" gives the document's declaration, as in MSXML.</summary>
  Public Function createProcessingInstruction(target As String, data As String) As IXMLDOMProcessingInstruction
    If String.Equals(target, "xml", StringComparison.OrdinalIgnoreCase) Then
      Dim xmlDeclaration As XmlDeclaration = CType(Document.ReadNode(XmlReader.Create(New StringReader("<?xml " & data & "?><x/>"))), XmlDeclaration)
      Return New IXMLDOMProcessingInstruction(xmlDeclaration)
    End If
    Return New IXMLDOMProcessingInstruction(Document.CreateProcessingInstruction(target, data))
  End Function

  ''' <summary>Parses the text into the document. False, with parseError set, when it is not XML.</summary>
  Public Function loadXML(bstrXML As String) As Boolean
    Return Parse(Sub(xmlDocument) xmlDocument.LoadXml(bstrXML))
  End Function

  Public Function load(xmlSource As Object) As Boolean
    Return Parse(Sub(xmlDocument) xmlDocument.Load(CStr(xmlSource)))
  End Function

  ''' <summary>Writes the document as its xml property gives it, in UTF-8.</summary>
  Public Sub save(destination As Object)
    Dim sbXML As New StringBuilder
    Serializer.Write(Document, sbXML, True)
    File.WriteAllText(CStr(destination), sbXML.ToString(), New UTF8Encoding(False))
  End Sub

  Private Function Parse(vdelLoad As Action(Of XmlDocument)) As Boolean
    Dim xmlNew As New XmlDocument With {.PreserveWhitespace = preserveWhiteSpace}
    If Not resolveExternals Then xmlNew.XmlResolver = Nothing
    parseError.errorCode = 0
    parseError.reason = ""
    Try
      vdelLoad(xmlNew)
    Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is IOException
      Document.RemoveAll()
      parseError.errorCode = ex.HResult
      parseError.reason = ex.Message
      Return False
    End Try
    Document.RemoveAll()
    For Each xmlChild As XmlNode In xmlNew.ChildNodes
      Document.AppendChild(Document.ImportNode(xmlChild, True))
    Next
    Return True
  End Function

End Class

Public Class IXMLDOMDocument2
  Inherits IXMLDOMDocument
End Class

Public Class DOMDocument
  Inherits IXMLDOMDocument2
End Class

Public Class DOMDocument30
  Inherits DOMDocument
End Class

''' <summary>DOMDocument30Class is the name COM interop gives the creatable document.</summary>
Public Class DOMDocument30Class
  Inherits DOMDocument30
End Class

''' <summary>Writes nodes the way MSXML's xml property does, and turns name paths into XPath.</summary>
Friend Module Serializer

  Friend Sub Write(vxmlNode As XmlNode, rsbXML As StringBuilder, vblnKeepEncoding As Boolean)
    Select Case vxmlNode.NodeType
      Case XmlNodeType.Document
        For Each xmlChild As XmlNode In vxmlNode.ChildNodes
          Write(xmlChild, rsbXML, vblnKeepEncoding)
          rsbXML.Append(vbCrLf)
        Next
      Case XmlNodeType.Element
        rsbXML.Append("<").Append(vxmlNode.Name)
        For Each xmlAttribute As XmlAttribute In vxmlNode.Attributes
          rsbXML.Append(" ").Append(xmlAttribute.Name).Append("=""").Append(Escape(xmlAttribute.Value, True)).Append("""")
        Next
        If vxmlNode.HasChildNodes Then
          rsbXML.Append(">")
          For Each xmlChild As XmlNode In vxmlNode.ChildNodes
            Write(xmlChild, rsbXML, vblnKeepEncoding)
          Next
          rsbXML.Append("</").Append(vxmlNode.Name).Append(">")
        Else
          rsbXML.Append("/>")
        End If
      Case XmlNodeType.Text
        rsbXML.Append(Escape(vxmlNode.Value, False))
      Case XmlNodeType.XmlDeclaration
        ' A string holds no encoding, so the xml property leaves it out; save keeps it.
        Dim xmlDeclaration As XmlDeclaration = CType(vxmlNode, XmlDeclaration)
        rsbXML.Append("<?xml version=""").Append(xmlDeclaration.Version).Append("""")
        If vblnKeepEncoding AndAlso xmlDeclaration.Encoding <> "" Then rsbXML.Append(" encoding=""").Append(xmlDeclaration.Encoding).Append("""")
        If xmlDeclaration.Standalone <> "" Then rsbXML.Append(" standalone=""").Append(xmlDeclaration.Standalone).Append("""")
        rsbXML.Append("?>")
      Case Else
        rsbXML.Append(vxmlNode.OuterXml)
    End Select
  End Sub

  Private Function Escape(vstrText As String, vblnAttribute As Boolean) As String
    Dim strText As String = vstrText.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    If vblnAttribute Then strText = strText.Replace("""", "&quot;")
    Return strText
  End Function

  ''' <summary>Each plain name step becomes *[name()='step'], so a default namespace does not hide it.</summary>
  Friend Function NamePath(vstrPath As String) As String
    Dim astrSteps As String() = vstrPath.Split("/"c)
    For intStep As Integer = 0 To astrSteps.Length - 1
      If astrSteps(intStep) <> "" AndAlso XmlConvert.EncodeName(astrSteps(intStep)) = astrSteps(intStep) Then
        astrSteps(intStep) = "*[name()='" & astrSteps(intStep) & "']"
      End If
    Next
    Return String.Join("/", astrSteps)
  End Function

End Module
