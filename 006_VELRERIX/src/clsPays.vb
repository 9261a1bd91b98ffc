' Keeps clsPay objects in a VB Collection created by the constructor, with Add, lookup by 1-based
' position or key, Count, Remove, Clear and For Each enumeration.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsPays_NET.clsPays")>
Public Class clsPays
  
  Private Const mstr_MODULE_NAME As String = "clsPays"
  
  Private mcolPay As Collection
  
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolPay
    End Get
  End Property

  ''' <summary>
  ''' Creates a clsPay with its parameterless constructor and stores it, keyed when vstrKey is
  ''' non-empty; keys match without regard to case, so "A" and "a" collide.
  ''' </summary>
  Public Function Add(Optional ByVal vstrKey As String = "") As clsPay
    On Error GoTo ErrHand
    
    Dim objNewMember As VELRERIX.clsPay
    
    'Create a new object.
    objNewMember = New VELRERIX.clsPay
    
    'Add the object to the collection.
    If Len(vstrKey) = 0 Then
      mcolPay.Add(objNewMember)
    Else
      mcolPay.Add(objNewMember, Key:=vstrKey)
    End If
    
    Add = objNewMember
    objNewMember = Nothing
    
    Exit Function
ErrHand:
    With Err
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsPays.Add"
      End If
      .Raise(.Number, .Source, .Description)
    End With
  End Function

  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPay
    Get
      ' An unknown key or an index outside 1 to Count raises an error rather than returning
      ' Nothing.
      Item = mcolPay(vvntIndexOrKey)
    End Get
  End Property

  ' Lets For Each run over the members.
  Public Function GetEnumerator() As System.Collections.IEnumerator
    GetEnumerator = mcolPay.GetEnumerator()
  End Function

  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolPay.Count
    End Get
  End Property

  Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolPay.Remove(vvntIndexOrKey)
  End Sub

  Public Sub Clear()
    Dim l_lngMember As Integer
    For l_lngMember = mcolPay.Count To 1 Step -1
      mcolPay.Remove(l_lngMember)
    Next
  End Sub

  ''' <summary>
  ''' Only the constructor calls this, so the collection exists before any other member runs.
  ''' </summary>
  Private Sub Class_Initialize_Renamed()
    mcolPay = New Collection
  End Sub
  
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Private Sub Class_Terminate_Renamed()
    Clear()
    mcolPay = Nothing
  End Sub
End Class
