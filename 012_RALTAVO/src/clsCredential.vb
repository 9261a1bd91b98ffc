''' <summary>
''' Holds one credential as a numeric key plus username and password strings, each property storing
''' and returning its private field unchanged; the strings start as Nothing and the key as 0 until
''' set.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCredential")>  Public Class clsCredential

  Private Const mstr_MODULE_NAME As String = "clsCredential"
  
#Region "Property Variables"
  Private mlngPKCredential As Long
  Private mstrUsername As String
  Private mstrPassword As String
#End Region

Public Property PKCredential() As Long
  Get
    PKCredential = mlngPKCredential
  End Get
  Set(ByVal vData As Long)
    mlngPKCredential = vData
  End Set
End Property
Public Property Username() As String
  Get
    Username = mstrUsername
  End Get
  Set(ByVal vData As String)
    mstrUsername = vData
  End Set
End Property
Public Property Password() As String
  Get
    Password = mstrPassword
  End Get
  Set(ByVal vData As String)
    mstrPassword = vData
  End Set
End Property
End Class
