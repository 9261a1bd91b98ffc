''' <summary>
''' Keeps clsCredential objects in a 1-based VB Collection that the constructor creates, so every
''' other member depends on New having run first.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCredentials")>
Public Class clsCredentials

  Private Const mstr_MODULE_NAME As String = "clsCredentials"
  
#Region "Property Variables"
  Private mcolCredential As Collection
#End Region

  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolCredential
    End Get
  End Property
  Public Function Add(Optional ByVal vstrKey As String = "") As clsCredential
  
    On Error GoTo HandleError
    Dim objNewMember As clsCredential
    objNewMember = New clsCredential
    ' An empty key adds the item without a key, so it can only be reached by position; a non-empty
    ' key that is already present makes Collection.Add fail and jumps to HandleError.
    If Len(vstrKey) = 0 Then
        mcolCredential.Add(objNewMember)
    Else
        mcolCredential.Add(objNewMember, vstrKey)
    End If

  
    'Return the object created
    Add = objNewMember
    objNewMember = Nothing

    Exit Function
HandleError:
  With Err
    ' Only an error whose Source is this assembly's name is relabelled with the class and method;
    ' any other source is left unchanged before the same number and description are raised again.
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsCredentials.Add"
    End If
    .Raise(Err.Number, .Source, Err.Description)
  End With
    Exit Function
  
End Function
  
Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCredential
  Get
    Item = mcolCredential(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolCredential.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolCredential.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
Dim intLoop As Integer
  
  For intLoop = mcolCredential.Count To 1 Step -1
    Call mcolCredential.Remove(intLoop)
  Next
End Sub

Private Sub Class_Initialize_Renamed()
  mcolCredential = New Collection
End Sub
Public Sub New()
  MyBase.New()
  Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()
  Clear()
  mcolCredential = Nothing
End Sub
End Class
