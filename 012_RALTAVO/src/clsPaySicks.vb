' Keeps clsPaySick objects in a Visual Basic Collection. Add creates new empty items, and the
' class gives lookup by position or key, Count, Remove and Clear. New creates the collection
' first.
Imports System.Runtime.InteropServices
<ProgId("clsPaySicks_NET.clsPaySicks")> _
Public Class clsPaySicks

Private Const mstr_MODULE_NAME As String = "clsPaySicks"

Private mcolPaySick As Collection

Public ReadOnly Property CollectionObj() As Collection
  Get
    CollectionObj = mcolPaySick
  End Get
End Property

Public Function Add(Optional vstrKey As String = "") As clsPaySick
  On Error GoTo ErrFail

  Dim objNew As clsPaySick

  objNew = New clsPaySick
  If Len(vstrKey) = 0 Then
    mcolPaySick.Add(objNew)
  Else
    mcolPaySick.Add(objNew, vstrKey)
  End If

  Add = objNew
  objNew = Nothing

ExitProc:
  Exit Function

ErrFail:
  With Err
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsPaySicks.Add"
    End If
    .Raise(.Number, .Source, .Description)
  End With

End Function

Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySick
  Get
    Item = mcolPaySick.Item(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolPaySick.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
  mcolPaySick.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
  Dim lngLoop As Integer

  ' Counts down from Count to 1 so that each Remove leaves the lower positions unchanged.
  For lngLoop = mcolPaySick.Count To 1 Step -1
    mcolPaySick.Remove(lngLoop)
  Next lngLoop

End Sub

Private Sub Class_Initialize()
  mcolPaySick = New Collection
End Sub
Public Sub New()
  MyBase.New()

  Class_Initialize()

End Sub

''' <summary>
''' Empties the collection and then releases it. Any later member call would then fail on a Nothing
''' reference.
''' </summary>
Private Sub Class_Terminate()
  Clear()
  mcolPaySick = Nothing
End Sub

End Class
