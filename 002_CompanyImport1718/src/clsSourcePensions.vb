''' <summary>
''' Wraps a VB Collection of clsSourcePension records, created in the constructor and emptied in
''' Finalize. Add builds each record and returns it for filling. Item, Count, Remove and Clear act
''' on that same collection, and CollectionObj hands out the collection itself.
''' </summary>
Friend Class clsSourcePensions
  
  Private Const mstr_MODULE_NAME As String = "clsSourcePensions"

  Private mcolSourcePension As Collection

  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolSourcePension
    End Get
  End Property

  Public Function Add(Optional ByVal vstrKey As String = "") As clsSourcePension
    
    On Error GoTo ErrHandler
    
    Dim objnewSourcePension As clsSourcePension
    objnewSourcePension = New clsSourcePension
    
    ' An empty key adds the record by position only. A duplicate non-empty key makes
    ' Collection.Add raise, which jumps to ErrHandler.
    If Len(vstrKey) = 0 Then
      mcolSourcePension.Add(objnewSourcePension)
    Else
      mcolSourcePension.Add(objnewSourcePension, vstrKey)
    End If
    
    Add = objnewSourcePension
    objnewSourcePension = Nothing
    
    Exit Function
    
ErrHandler:
    With Err()
      ' Errors raised inside this assembly take this method's name as their source, while others
      ' keep theirs; either way the error is re-raised to the caller.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsSourcePensions.Add"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

    
  End Function

  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourcePension
    Get
      Item = mcolSourcePension.Item(vvntIndexOrKey)
    End Get
  End Property

  Public ReadOnly Property Count() As Integer
    Get
      
      Count = mcolSourcePension.Count
      
    End Get
  End Property

  Public Sub Remove(ByVal vvntIndexOrKey As Object)
    
    mcolSourcePension.Remove(vvntIndexOrKey)

  End Sub

  Public Sub Clear()

    Dim intCounter As Integer

    ' Collection indexes are 1-based and shift after each removal, so removing from the last index
    ' down avoids skipping items or running past the end.
    For intCounter = mcolSourcePension.Count To 1 Step -1
      mcolSourcePension.Remove(intCounter)
    Next intCounter

  End Sub


  Private Sub Class_Initialize_Renamed()
    mcolSourcePension = New Collection
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  Private Sub Class_Terminate_Renamed()
    Call Clear()
    mcolSourcePension = Nothing
  End Sub
  Protected Overrides Sub Finalize()
    Class_Terminate_Renamed()
    MyBase.Finalize()
  End Sub

End Class
