' Keeps clsPaySharedPL objects in a Visual Basic Collection. Add creates new empty items, and the
' class gives lookup by position or key, Count, Remove and Clear. New must create the collection
' before other members run.
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsPaySharedPLs")> _
Public Class clsPaySharedPLs

Private Const mstr_MODULE_NAME As String = "clsPaySharedPLs"

Private mcolPaySharedPL As Collection

Public ReadOnly Property CollectionObj() As Collection
  Get
    CollectionObj = mcolPaySharedPL
  End Get
End Property

''' <summary>
''' An empty vstrKey adds the item unkeyed. A duplicate key raises an error, which is re-raised with
''' its original number and description.
''' </summary>
Public Function Add(Optional vstrKey As String = "") As clsPaySharedPL
  On Error GoTo ErrFail

  Dim objNew As clsPaySharedPL

  objNew = New clsPaySharedPL
  If Len(vstrKey) = 0 Then
    mcolPaySharedPL.Add(objNew)
  Else
    mcolPaySharedPL.Add(objNew, vstrKey)
  End If

  Add = objNew
  objNew = Nothing

ExitProc:
  Exit Function

ErrFail:
  With Err
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsPaySharedPLs.Add"
    End If
    .Raise(.Number, .Source, .Description)
  End With

End Function

Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySharedPL
  Get
    Item = mcolPaySharedPL.Item(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolPaySharedPL.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
  mcolPaySharedPL.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
  Dim lngLoop As Integer

  ' Removes items from the last position down, so the remaining positions stay valid. With 3
  ' items, it removes 3, then 2, then 1.
  For lngLoop = mcolPaySharedPL.Count To 1 Step -1
    mcolPaySharedPL.Remove(lngLoop)
  Next lngLoop

End Sub

Private Sub Class_Initialize()
  mcolPaySharedPL = New Collection
End Sub
Public Sub New()
  MyBase.New()

  Class_Initialize()

End Sub

Private Sub Class_Terminate()
  Clear()
  mcolPaySharedPL = Nothing
End Sub

End Class
