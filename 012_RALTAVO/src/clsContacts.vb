''' <summary>
''' Wraps a VB Collection of clsContact objects that the constructor creates, and provides add,
''' lookup by key or position, count, remove and clear over it. Add makes a blank contact, stores it
''' with or without a key, and returns it for the caller to fill. A duplicate key raises an error
''' that is passed back to the caller.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsContacts_NET.clsContacts")> Public Class clsContacts

  Private Const mstr_MODULE_NAME As String = "clsContacts"
  
#Region "Property Variables"
  Private mcolContact As Collection
#End Region

  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolContact
    End Get
  End Property
  Public Function Add(Optional ByVal vstrKey As String = "") As clsContact
  
    On Error GoTo HandleError
    Dim objNewMember As clsContact
    objNewMember = New clsContact
    If Len(vstrKey) = 0 Then
        mcolContact.Add(objNewMember)
    Else
        mcolContact.Add(objNewMember, vstrKey)
    End If

  
    'Return the object created
    Add = objNewMember
    objNewMember = Nothing

    Exit Function
HandleError:
  With Err
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsContacts.Add"
    End If
    .Raise(Err.Number, .Source, Err.Description)
  End With
    Exit Function
  
End Function
  
Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsContact
  Get
    Item = mcolContact(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolContact.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolContact.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
Dim intLoop As Integer
  
  ' Removing from the end keeps the positions still to be removed valid; with a Count of 3 the
  ' loop removes 3, then 2, then 1.
  For intLoop = mcolContact.Count To 1 Step -1
    Call mcolContact.Remove(intLoop)
  Next
End Sub

Private Sub Class_Initialize_Renamed()
  mcolContact = New Collection
End Sub
Public Sub New()
  MyBase.New()
  Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()
  Clear()
  mcolContact = Nothing
End Sub
End Class
