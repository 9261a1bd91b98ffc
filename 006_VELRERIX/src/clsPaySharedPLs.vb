Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Collection of clsPaySharedPL. Indices start at 1, and keys match ignoring case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaySharedPLs")> _
Public Class clsPaySharedPLs

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySharedPLs"

    Private mcolPaySharedPL As Collection

    ' standard class methods
'@Description("Value: Returns a reference to the internal collection")
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Hands out the live collection itself. Entries added through it bypass Add, and Item
            ' fails on any that is not a clsPaySharedPL.
            CollectionObj = mcolPaySharedPL
        End Get
    End Property

'@Description("Add: Creates a new clsPaySharedPL object and adds it to the internal collection")
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySharedPL
        On Error GoTo ErrHndl

        Dim objPaySharedPL As clsPaySharedPL

        objPaySharedPL = New clsPaySharedPL
        ' An empty key stores the item unkeyed, so it is reachable only by index. A duplicate key
        ' raises an error.
        If Len(vstrKey) = 0 Then
            mcolPaySharedPL.Add(objPaySharedPL)
        Else
            mcolPaySharedPL.Add(objPaySharedPL, vstrKey)
        End If

        Add = objPaySharedPL

TidyAndExit:
        objPaySharedPL = Nothing
        Exit Function

ErrHndl:
        With Err
            ' Relabels only a bare assembly-name source, then re-raises with the same number and
            ' description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsPaySharedPLs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

'@Description("Item: Allows a clsPaySharedPL object reference to be returned from the collection")
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySharedPL
        Get
            Item = mcolPaySharedPL.Item(vvntIndexOrKey)
        End Get
    End Property

'@Description("Count: Returns the number of objects held by the internal collection")
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPaySharedPL.Count()
        End Get
    End Property

'@Description("Remove: Attempts to remove the object referred to from the collection")
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPaySharedPL.Remove(vvntIndexOrKey)
    End Sub

'@Description("Clear: Remove all objects from the collection")
    Public Sub Clear()
        Dim lngLoop As Integer

        ' Counts down so each removal leaves the lower indices in place.
        For lngLoop = mcolPaySharedPL.Count() To 1 Step -1
            mcolPaySharedPL.Remove(lngLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolPaySharedPL = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Creates the collection. Every other member assumes it exists.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPaySharedPL = Nothing
    End Sub

End Class
