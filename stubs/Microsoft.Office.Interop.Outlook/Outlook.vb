' Stand-in for Microsoft.Office.Interop.Outlook (the Outlook object model): Application.CreateItem
' makes a mail item; its Send writes the message, with its recipients and attachments, as an .eml
' file to the outbox folder named by the host program's appSettings key "OutlookOutboxFolder"
' (by default the folder Outbox beside the program), as a mail pickup folder.

Imports System.Configuration
Imports System.IO
Imports System.Net.Mail

Namespace Microsoft.Office.Interop.Outlook

  Public Enum OlItemType
    olMailItem = 0
  End Enum

  Public Enum OlBodyFormat
    olFormatHTML = 2
  End Enum

  Public Enum OlAttachmentType
    olByValue = 1
    olEmbeddeditem = 5
  End Enum

  Public Enum OlMailRecipientType
    olCC = 2
  End Enum

  Public Class Application

    Public Function CreateItem(ByVal ItemType As OlItemType) As Object
      Return New MailItemObject
    End Function

  End Class

  Public Interface _MailItem
    Property [To] As String
    Property Subject As String
    Property Body As String
    Property HTMLBody As String
    Property BodyFormat As OlBodyFormat
    ReadOnly Property Attachments As Attachments
    ReadOnly Property Recipients As Recipients
    Sub Send()
  End Interface

  Public Interface MailItem
    Inherits _MailItem
  End Interface

  Friend Class MailItemObject
    Implements MailItem

    Private ReadOnly mobjAttachments As New Attachments
    Private ReadOnly mobjRecipients As New Recipients

    Public Property [To] As String = "" Implements _MailItem.To
    Public Property Subject As String = "" Implements _MailItem.Subject
    Public Property Body As String = "" Implements _MailItem.Body
    Public Property HTMLBody As String = "" Implements _MailItem.HTMLBody
    Public Property BodyFormat As OlBodyFormat Implements _MailItem.BodyFormat

    Public ReadOnly Property Attachments As Attachments Implements _MailItem.Attachments
      Get
        Return mobjAttachments
      End Get
    End Property

    Public ReadOnly Property Recipients As Recipients Implements _MailItem.Recipients
      Get
        Return mobjRecipients
      End Get
    End Property

    ''' <summary>Writes the message to the outbox folder, from the current user at this machine.</summary>
    Public Sub Send() Implements _MailItem.Send
      Dim strOutbox As String = ConfigurationManager.AppSettings("OutlookOutboxFolder")
      If String.IsNullOrEmpty(strOutbox) Then strOutbox = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")
      Directory.CreateDirectory(strOutbox)
      Using msgMail As New MailMessage
        msgMail.From = New MailAddress(Environment.UserName & "@" & Environment.MachineName)
        For Each strAddress As String In [To].Split(";"c).Where(Function(a) a.Trim() <> "")
          msgMail.To.Add(strAddress.Trim())
        Next
        For Each objRecipient As Recipient In mobjRecipients
          If objRecipient.Type = OlMailRecipientType.olCC Then
            msgMail.CC.Add(objRecipient.Name)
          Else
            msgMail.To.Add(objRecipient.Name)
          End If
        Next
        msgMail.Subject = Subject
        msgMail.IsBodyHtml = (BodyFormat = OlBodyFormat.olFormatHTML OrElse (Body = "" AndAlso HTMLBody <> ""))
        msgMail.Body = If(msgMail.IsBodyHtml, HTMLBody, Body)
        For Each objAttachment As Attachment In mobjAttachments
          msgMail.Attachments.Add(New Net.Mail.Attachment(objAttachment.PathName) With {.Name = objAttachment.DisplayName})
        Next
        Dim objClient As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = Path.GetFullPath(strOutbox)}
        objClient.Send(msgMail)
      End Using
    End Sub

  End Class

  Public Class Attachments
    Implements IEnumerable

    Private ReadOnly mcolItems As New List(Of Attachment)

    ''' <summary>Attaches the file Source, shown as DisplayName when one is given.</summary>
    Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing) As Attachment
      Dim strSource As String = CStr(Source)
      Dim objAttachment As New Attachment(strSource, If(TypeOf DisplayName Is String, CStr(DisplayName), Path.GetFileName(strSource)))
      mcolItems.Add(objAttachment)
      Return objAttachment
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
      Return mcolItems.GetEnumerator()
    End Function

  End Class

  Public Class Attachment

    Friend ReadOnly PathName As String
    Friend ReadOnly DisplayName As String

    Friend Sub New(ByVal vstrPathName As String, ByVal vstrDisplayName As String)
      PathName = vstrPathName
      DisplayName = vstrDisplayName
    End Sub

  End Class

  Public Class Recipients
    Implements IEnumerable

    Private ReadOnly mcolItems As New List(Of Recipient)

    Public Function Add(ByVal Name As String) As Recipient
      Dim objRecipient As New Recipient(Name)
      mcolItems.Add(objRecipient)
      Return objRecipient
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
      Return mcolItems.GetEnumerator()
    End Function

  End Class

  Public Class Recipient

    Friend ReadOnly Name As String

    Friend Sub New(ByVal vstrName As String)
      Name = vstrName
    End Sub

    ''' <summary>An OlMailRecipientType; a recipient is a To recipient (1) until set otherwise.</summary>
    Public Property Type As Integer = 1

    ''' <summary>An address resolves when it is a well-formed e-mail address.</summary>
    Public Function Resolve() As Boolean
      Try
        Dim objAddress As New MailAddress(Name)
        Return True
      Catch ex As FormatException
        Return False
      End Try
    End Function

  End Class

End Namespace
