' Keeps clsPay objects in a Visual Basic Collection. Add creates new items, and the class gives
' lookup by position or key, Count, Remove and Clear. New creates the collection first.
Imports System.Runtime.InteropServices
<ProgId("clsPays_NET.clsPays")> _
Public Class clsPays

Private Const mstr_MODULE_NAME As String = "clsPays"

Private mcolPay As Collection

Public ReadOnly Property CollectionObj() As Collection
  Get
    CollectionObj = mcolPay
  End Get
End Property

Public Function Add(Optional vstrKey As String = "") As clsPay
  On Error GoTo ErrFail

  Dim objNew As clsPay

  ' The new object is returned to the caller and also held by the collection, so the caller's
  ' changes show through Item.
  objNew = New clsPay
  If Len(vstrKey) = 0 Then
    mcolPay.Add(objNew)
  Else
    mcolPay.Add(objNew, vstrKey)
  End If

  Add = objNew
  objNew = Nothing

ExitProc:
  Exit Function

ErrFail:
  With Err
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsPays.Add"
    End If
    .Raise(.Number, .Source, .Description)
  End With

End Function

Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPay
  Get
    Item = mcolPay.Item(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolPay.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
  mcolPay.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
  Dim lngLoop As Integer

  For lngLoop = mcolPay.Count To 1 Step -1
    mcolPay.Remove(lngLoop)
  Next lngLoop

End Sub

Private Sub Class_Initialize()
  mcolPay = New Collection
End Sub
Public Sub New()
  MyBase.New()

  Class_Initialize()

End Sub

Private Sub Class_Terminate()
  ' Clear runs first so that the items are removed before the collection reference is dropped.
  Clear()
  mcolPay = Nothing
End Sub

End Class
