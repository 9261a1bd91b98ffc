''' <summary>
''' Manages a VB Collection of clsCustomer objects that the constructor creates. Add returns a new
''' blank customer, and Item, Count, Remove and Clear all work on the same collection object that
''' CollectionObj exposes by reference.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCustomers_NET.clsCustomers")> Public Class clsCustomers

  Private Const mstr_MODULE_NAME As String = "clsCustomers"
  
#Region "Property Variables"
  Private mcolCustomer As Collection
#End Region

  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolCustomer
    End Get
  End Property
  Public Function Add(Optional ByVal vstrKey As String = "") As clsCustomer
  
    On Error GoTo HandleError
    Dim objNewMember As clsCustomer
    objNewMember = New clsCustomer
    If Len(vstrKey) = 0 Then
        mcolCustomer.Add(objNewMember)
    Else
        mcolCustomer.Add(objNewMember, vstrKey)
    End If

  
    'Return the object created
    Add = objNewMember
    objNewMember = Nothing

    Exit Function
HandleError:
  With Err
    If .Source = My.Application.Info.AssemblyName Then
      .Source = "clsCustomers.Add"
    End If
    .Raise(Err.Number, .Source, Err.Description)
  End With
    Exit Function
  
End Function
  
''' <summary>
''' The argument is passed straight to the Collection, so a number selects by 1-based position and a
''' string selects by key; a missing index or key raises an error, and the item found is converted
''' to clsCustomer.
''' </summary>
Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCustomer
  Get
    Item = mcolCustomer(vvntIndexOrKey)
  End Get
End Property

Public ReadOnly Property Count() As Integer
  Get
    Count = mcolCustomer.Count
  End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolCustomer.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
Dim intLoop As Integer
  
  For intLoop = mcolCustomer.Count To 1 Step -1
    Call mcolCustomer.Remove(intLoop)
  Next
End Sub

Private Sub Class_Initialize_Renamed()
  mcolCustomer = New Collection
End Sub
Public Sub New()
  MyBase.New()
  Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()
  Clear()
  mcolCustomer = Nothing
End Sub
End Class
