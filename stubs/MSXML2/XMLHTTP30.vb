' Stand-in for the MSXML2 COM library: XMLHTTP30, a synchronous HTTP request over HttpWebRequest.
' A server that cannot be reached raises MSXML's &H800C0005, an untrusted certificate &H800C0008.

Imports System.IO
Imports System.Net
Imports System.Text

Public Class XMLHTTP30

  Private mstrMethod As String
  Private mstrUrl As String
  Private mobjCredentials As NetworkCredential
  Private ReadOnly mcolHeaders As New List(Of KeyValuePair(Of String, String))

  Public ReadOnly Property status As Integer
  Public ReadOnly Property statusText As String = ""
  Public ReadOnly Property responseText As String = ""

  Public Sub open(bstrMethod As String, bstrUrl As String, Optional varAsync As Object = Nothing, Optional bstrUser As Object = Nothing, Optional bstrPassword As Object = Nothing)
    mstrMethod = bstrMethod
    mstrUrl = bstrUrl
    mcolHeaders.Clear()
    mobjCredentials = Nothing
    If bstrUser IsNot Nothing AndAlso CStr(bstrUser) <> "" Then
      mobjCredentials = New NetworkCredential(CStr(bstrUser), If(bstrPassword Is Nothing, "", CStr(bstrPassword)))
    End If
  End Sub

  Public Sub setRequestHeader(bstrHeader As String, bstrValue As String)
    mcolHeaders.Add(New KeyValuePair(Of String, String)(bstrHeader, bstrValue))
  End Sub

  ''' <summary>Sends the body (text goes as UTF-8) and waits for the whole response.</summary>
  Public Sub send(Optional varBody As Object = Nothing)

    Dim reqHTTP As HttpWebRequest = CType(WebRequest.Create(mstrUrl), HttpWebRequest)
    Dim resHTTP As HttpWebResponse

    reqHTTP.Method = mstrMethod
    reqHTTP.Credentials = mobjCredentials
    For Each objHeader As KeyValuePair(Of String, String) In mcolHeaders
      If String.Equals(objHeader.Key, "Content-Type", StringComparison.OrdinalIgnoreCase) Then
        reqHTTP.ContentType = objHeader.Value
      Else
        reqHTTP.Headers(objHeader.Key) = objHeader.Value
      End If
    Next

    Try
      If varBody IsNot Nothing AndAlso Not String.Equals(mstrMethod, "GET", StringComparison.OrdinalIgnoreCase) Then
        Dim bytBody As Byte() = If(TypeOf varBody Is Byte(), CType(varBody, Byte()), Encoding.UTF8.GetBytes(CStr(varBody)))
        reqHTTP.ContentLength = bytBody.Length
        Using stmBody As Stream = reqHTTP.GetRequestStream()
          stmBody.Write(bytBody, 0, bytBody.Length)
        End Using
      End If
      resHTTP = CType(reqHTTP.GetResponse(), HttpWebResponse)
    Catch ex As WebException When ex.Response IsNot Nothing
      resHTTP = CType(ex.Response, HttpWebResponse)
    Catch ex As WebException When ex.Status = WebExceptionStatus.TrustFailure OrElse ex.Status = WebExceptionStatus.SecureChannelFailure
      Err.Raise(&H800C0008, "msxml3.dll", "The download of the specified resource has failed. " & ex.Message)
      Return
    Catch ex As WebException
      Err.Raise(&H800C0005, "msxml3.dll", "The system cannot locate the resource specified. " & ex.Message)
      Return
    End Try

    Using resHTTP
      _status = CInt(resHTTP.StatusCode)
      _statusText = resHTTP.StatusDescription
      Dim encText As Encoding = Encoding.UTF8
      If resHTTP.CharacterSet <> "" Then
        Try
          encText = Encoding.GetEncoding(resHTTP.CharacterSet)
        Catch ex As ArgumentException
        End Try
      End If
      Using rdrText As New StreamReader(resHTTP.GetResponseStream(), encText)
        _responseText = rdrText.ReadToEnd()
      End Using
    End Using

  End Sub

End Class
