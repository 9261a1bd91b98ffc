' Holds one payment source record: its key, a name, a company link, a reference string, two extra
' key fields and a Long status, each as a plain read/write property with no checks.
Option Explicit On

Public Class clsPaymentSource
  
  Private Const mstr_MODULE_NAME As String = "clsPaymentSource"
  'local variable(s) to hold property value(s)
  Private mlngPKPaymentSource As Long
  Private mstrPaymentSource As String
  Private mlngFKCompany As Long
  ''' <summary>
  ''' Starts as Nothing, as does mstrPaymentSource, until a caller sets it.
  ''' </summary>
  Private mstrNESTPaymentSourceReference As String
  'Added - 06/11/2003
  'Used to hold PortalPaymentSource Fields used from Portal
  Private mlngWPKPaymentSource As Long
  Private mlngWFKCompany As Long
  'W/End - 06/11/2003
  'Added to store Provisioning Status
  Private mlngenmPortalStatus As Long

  ''' <summary>
  ''' Getters return the field through the property name and setters overwrite it; zero and negative
  ''' values are accepted.
  ''' </summary>
  Public Property PKPaymentSource() As Long
    Get
      PKPaymentSource = mlngPKPaymentSource
    End Get
    Set(ByVal vData As Long)
      mlngPKPaymentSource = vData
    End Set
  End Property

  Public Property PaymentSource() As String
    Get
      PaymentSource = mstrPaymentSource
    End Get
    Set(ByVal vData As String)
      mstrPaymentSource = vData
    End Set
  End Property

  Public Property FKCompany() As Long
    Get
      FKCompany = mlngFKCompany
    End Get
    Set(ByVal vData As Long)
      mlngFKCompany = vData
    End Set
  End Property

  Public Property NESTPaymentSourceReference() As String
    Get
      NESTPaymentSourceReference = mstrNESTPaymentSourceReference
    End Get
    Set(ByVal vData As String)
      mstrNESTPaymentSourceReference = vData
    End Set
  End Property

  'Added - 06/11/2003
  'Property that are used within portal...
  Public Property WPKPortalPaymentSource() As Long
    Get
      ' The property name differs from its field, mlngWPKPaymentSource; both refer to the same
      ' stored value.
      WPKPortalPaymentSource = mlngWPKPaymentSource
    End Get
    Set(ByVal inData As Long)
      mlngWPKPaymentSource = inData
    End Set
  End Property
  Public Property WFKCompany() As Long
    Get
      WFKCompany = mlngWFKCompany
    End Get
    Set(ByVal inData As Long)
      mlngWFKCompany = inData
    End Set
  End Property
  'W/End - 06/11/2003
  'Added to store Provisioning Status
  Public Property enmPortalStatus() As Long
    Get
      ' Stored as a Long, so any number is accepted; the class does not restrict it to particular
      ' status values.
      enmPortalStatus = mlngenmPortalStatus
    End Get
    Set(ByVal inData As Long)
      mlngenmPortalStatus = inData
    End Set
  End Property
End Class
