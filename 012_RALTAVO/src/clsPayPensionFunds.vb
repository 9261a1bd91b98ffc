' Wraps a Visual Basic Collection of clsPayPensionFund objects. It creates each item through Add
' and gives access by position or key, plus Count, Remove and Clear. New must build the collection
' first, because every member works on that one field.
Imports System.Runtime.InteropServices
<ProgId("clsPayPensionFunds_NET.clsPayPensionFunds")> _
Public Class clsPayPensionFunds

Private Const mstr_MODULE_NAME As String = "clsPayPensionFunds"

Private mcolPayPensionFund As Collection

Public ReadOnly Property CollectionObj() As Collection
  Get
    CollectionObj = mcolPayPensionFund
  End Get
End Property

''' <summary>
''' Adds a new empty item, keyed only when vstrKey is non-empty. A duplicate key raises an error,
''' which the handler passes on with the same number and description.
''' </summary>
Public Function Add(Optional vstrKey As String = "") As clsPayPensionFund
  On Error GoTo ErrFail

  Dim objNew As clsPayPensionFund

  objNew = New clsPayPensionFund
  If Len(vstrKey) = 0 Then
    mcolPayPensionFund.Add(objNew)
  Else
    mcolPayPensionFund.Add(objNew, vstrKey)
  End If

  Add = objNew
  objNew = Nothing

ExitProc:
  Exit Function

ErrFail:
  With Err
    ' The source is renamed to this method only when it matches the application title, ignoring
    ' case.
    If UCase(.Source) = UCase(My.Application.Info.Title) Then
      .Source = "clsPayPensionFunds.Add"
    End If
    .Raise(.Number, .Source, .Description)
  End With

End Function

Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayPensionFund
  Get
    Item = mcolPayPensionFund.Item(vvntIndexOrKey)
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
  Dim lngLoop As Integer

  For lngLoop = mcolPayPensionFund.Count To 1 Step -1
    mcolPayPensionFund.Remove(lngLoop)
  Next lngLoop

End Sub

Private Sub Class_Initialize()
  mcolPayPensionFund = New Collection
End Sub
Public Sub New()
  MyBase.New()

  Class_Initialize()

End Sub

Private Sub Class_Terminate()
  Clear()
  mcolPayPensionFund = Nothing
End Sub

End Class
