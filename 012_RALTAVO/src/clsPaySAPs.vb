' Keeps clsPaySAP objects in a Visual Basic Collection. Add creates new empty items, and the class
' gives lookup by position or key, Count, Remove and Clear. New creates the collection so that it
' exists before any other member is used.
Imports System.Runtime.InteropServices
<ProgId("clsPaySAPs_NET.clsPaySAPs")> _
Public Class clsPaySAPs

Private Const mstr_MODULE_NAME As String = "clsPaySAPs"

Private mcolPaySAP As Collection

Public ReadOnly Property CollectionObj() As Collection
  Get
    CollectionObj = mcolPaySAP
  End Get
End Property

Public Function Add(Optional vstrKey As String = "") As clsPaySAP
  On Error GoTo ErrFail

  Dim objNew As clsPaySAP

  objNew = New clsPaySAP
  If Len(vstrKey) = 0 Then
    mcolPaySAP.Add(objNew)
  Else
    mcolPaySAP.Add(objNew, vstrKey)
  End If

  Add = objNew
  objNew = Nothing

ExitProc:
  Exit Function

ErrFail:
  With Err
    ' Unlike clsPayPensionFunds, this compares Source with the assembly name, case-sensitively,
    ' before renaming it.
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsPaySAPs.Add"
    End If
    .Raise(.Number, .Source, .Description)
  End With

End Function

''' <summary>
''' As the Default property, this lets callers write objs(1) or objs("key"). A number selects by
''' 1-based position and a string selects by key; a missing item raises an error.
''' </summary>
Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySAP
  Get
    Item = mcolPaySAP.Item(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolPaySAP.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
  mcolPaySAP.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
  Dim lngLoop As Integer

  For lngLoop = mcolPaySAP.Count To 1 Step -1
    mcolPaySAP.Remove(lngLoop)
  Next lngLoop

End Sub

Private Sub Class_Initialize()
  mcolPaySAP = New Collection
End Sub
Public Sub New()
  MyBase.New()

  Class_Initialize()

End Sub

Private Sub Class_Terminate()
  Clear()
  mcolPaySAP = Nothing
End Sub

End Class
