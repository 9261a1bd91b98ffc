''' <summary>
''' Keeps clsEmployee objects in a Visual Basic Collection created by the constructor. Add makes a
''' new clsEmployee with its parameterless constructor, stores it, optionally under a string key,
''' and returns it. Item, Count, Remove and Clear work on that same collection, and CollectionObj
''' exposes it directly.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployees")> Public Class clsEmployees

    Private Const mstr_MODULE_NAME As String = "clsEmployees"
    Private mcolEmployee As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployee
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployee
        On Error GoTo ErrTrap

        Dim Obj As New clsEmployee

        If Len(vstrKey) = 0 Then
            mcolEmployee.Add(Obj)
        Else
            ' A key already in the collection makes Add raise an error before anything is stored,
            ' and that error goes to ErrTrap, which raises it again to the caller.
            mcolEmployee.Add(Obj, vstrKey)
        End If

        Add = Obj
        Obj = Nothing
        Exit Function

ErrTrap:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEmployees.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployee
        Get
            Item = mcolEmployee(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployee.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolEmployee.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        ' Counting down from Count keeps every index valid while items are removed: with 2 items
        ' it removes 2, then 1.
        For lngCount = mcolEmployee.Count To 1 Step -1
            mcolEmployee.Remove(lngCount)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolEmployee = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()

        Clear()
        mcolEmployee = Nothing

    End Sub
End Class
