' Keeps clsPayPensionFund objects in a VB Collection created by the constructor, with Add, Item,
' Count, Remove and Clear. It has no GetEnumerator, so callers loop by index from 1 to Count or
' over CollectionObj.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsPayPensionFunds_NET.clsPayPensionFunds")>
Public Class clsPayPensionFunds
  
  Private Const mstr_MODULE_NAME As String = "clsPayPensionFunds"
  
  Private mcolPayPensionFund As Collection
  
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolPayPensionFund
    End Get
  End Property

  ''' <summary>
  ''' An empty key adds the member unkeyed; a repeated key raises an error from Collection.Add.
  ''' </summary>
  Public Function Add(Optional ByVal vstrKey As String = "") As clsPayPensionFund
    On Error GoTo ErrHand
    
    Dim objNewMember As VELRERIX.clsPayPensionFund
    
    'Create a new object.
    objNewMember = New VELRERIX.clsPayPensionFund
    
    'Add the object to the collection.
    If Len(vstrKey) = 0 Then
      mcolPayPensionFund.Add(objNewMember)
    Else
      mcolPayPensionFund.Add(objNewMember, Key:=vstrKey)
    End If
    
    Add = objNewMember
    objNewMember = Nothing
    
    Exit Function
ErrHand:
    With Err
      ' The source test here compares upper-cased text against the application title, not the
      ' assembly name; matching errors get this method's name before being raised again.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsPayPensionFunds.Add"
      End If
      .Raise(.Number, .Source, .Description)
    End With
  End Function

  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayPensionFund
    Get
      Item = mcolPayPensionFund(vvntIndexOrKey)
    End Get
  End Property

  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolPayPensionFund.Count
    End Get
  End Property

  Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolPayPensionFund.Remove(vvntIndexOrKey)
  End Sub

  Public Sub Clear()
    Dim l_lngMember As Integer
    ' Runs from Count down to 1 so each removal leaves the remaining lower positions unchanged.
    For l_lngMember = mcolPayPensionFund.Count To 1 Step -1
      mcolPayPensionFund.Remove(l_lngMember)
    Next
  End Sub

  Private Sub Class_Initialize_Renamed()
    mcolPayPensionFund = New Collection
  End Sub
  
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Private Sub Class_Terminate_Renamed()
    Clear()
    mcolPayPensionFund = Nothing
  End Sub
End Class
