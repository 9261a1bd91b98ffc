' Collects clsPaymentSource objects in a VB Collection made by the constructor, and offers Add,
' keyed or 1-based lookup, Count, Remove, Clear and For Each enumeration. The ProgId attribute
' sets the name COM clients use to create the class.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsPaymentSources")>
Public Class clsPaymentSources
  
  Private Const mstr_MODULE_NAME As String = "clsPaymentSources"
  Private mcolPaymentSource As Collection
  
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolPaymentSource
    End Get
  End Property
  
  ''' <summary>
  ''' Returns the new, empty clsPaymentSource already stored, so the caller fills its properties
  ''' afterwards; a duplicate key raises an error instead.
  ''' </summary>
  Public Function Add(Optional ByVal vstrKey As String = "") As clsPaymentSource
    On Error GoTo ErrHand
    
    Dim objNewMember As VELRERIX.clsPaymentSource
    
    'Create a new object.
    objNewMember = New VELRERIX.clsPaymentSource
    
    'Add the object to the collection.
    If Len(vstrKey) = 0 Then
      mcolPaymentSource.Add(objNewMember)
    Else
      mcolPaymentSource.Add(objNewMember, Key:=vstrKey)
    End If
    
    Add = objNewMember
    objNewMember = Nothing
    
    Exit Function
ErrHand:
    With Err
      ' Only errors whose source equals the assembly name get this method's name; others keep
      ' their source when raised again.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsPaymentSources.Add"
      End If
      .Raise(.Number, .Source, .Description)
    End With
  End Function

  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaymentSource
    Get
      Item = mcolPaymentSource(vvntIndexOrKey)
    End Get
  End Property

  ' Lets For Each run over the members.
  Public Function GetEnumerator() As System.Collections.IEnumerator
    GetEnumerator = mcolPaymentSource.GetEnumerator()
  End Function

  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolPaymentSource.Count
    End Get
  End Property

  Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolPaymentSource.Remove(vvntIndexOrKey)
  End Sub

  Public Sub Clear()
    Dim l_lngMember As Integer
    ' Counts down so each Remove leaves the lower positions in place; for a Count of 2 it removes
    ' item 2, then item 1.
    For l_lngMember = mcolPaymentSource.Count To 1 Step -1
      mcolPaymentSource.Remove(l_lngMember)
    Next
  End Sub

  Private Sub Class_Initialize_Renamed()
    mcolPaymentSource = New Collection
  End Sub
  
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Private Sub Class_Terminate_Renamed()
    Clear()
    mcolPaymentSource = Nothing
  End Sub
End Class
