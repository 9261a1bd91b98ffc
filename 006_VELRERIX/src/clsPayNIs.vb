' Wraps a VB Collection of clsPayNI objects, created once in the constructor, and offers Add,
' keyed or indexed lookup, Count, Remove, Clear and For Each enumeration over it.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsPayNIs_NET.clsPayNIs")>
Public Class clsPayNIs
  
  Private Const mstr_MODULE_NAME As String = "clsPayNIs"
  
  Private mcolPayNI As Collection
  
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolPayNI
    End Get
  End Property

  ''' <summary>
  ''' Returns the new clsPayNI already stored, so the caller fills it afterwards; a repeated key
  ''' makes Collection.Add raise an error, which is sent to ErrHand.
  ''' </summary>
  Public Function Add(Optional ByVal vstrKey As String = "") As clsPayNI
    On Error GoTo ErrHand
    
    Dim objNewMember As VELRERIX.clsPayNI
    
    'Create a new object.
    objNewMember = New VELRERIX.clsPayNI
    
    'Add the object to the collection.
    If Len(vstrKey) = 0 Then
      mcolPayNI.Add(objNewMember)
    Else
      mcolPayNI.Add(objNewMember, Key:=vstrKey)
    End If
    
    Add = objNewMember
    objNewMember = Nothing
    
    Exit Function
ErrHand:
    With Err
      ' Errors sourced from this assembly are relabelled with this method's name, then raised
      ' again with the same number and description.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsPayNIs.Add"
      End If
      .Raise(.Number, .Source, .Description)
    End With
  End Function

  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayNI
    Get
      Item = mcolPayNI(vvntIndexOrKey)
    End Get
  End Property

  ' Lets For Each run over the members.
  Public Function GetEnumerator() As System.Collections.IEnumerator
    GetEnumerator = mcolPayNI.GetEnumerator()
  End Function

  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolPayNI.Count
    End Get
  End Property

  Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolPayNI.Remove(vvntIndexOrKey)
  End Sub

  Public Sub Clear()
    Dim l_lngMember As Integer
    ' Counts down so each removal keeps the lower positions valid; with 3 members it removes 3,
    ' then 2, then 1.
    For l_lngMember = mcolPayNI.Count To 1 Step -1
      mcolPayNI.Remove(l_lngMember)
    Next
  End Sub

  Private Sub Class_Initialize_Renamed()
    mcolPayNI = New Collection
  End Sub
  
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Private Sub Class_Terminate_Renamed()
    Clear()
    mcolPayNI = Nothing
  End Sub
End Class
