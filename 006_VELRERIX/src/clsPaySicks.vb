Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Collection of clsPaySick. Indices run from 1, and keys match ignoring case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySicks_NET.clsPaySicks")> _
Public Class clsPaySicks

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySicks"

    Private mcolPaySick As Collection

    ' standard class methods
'@Description("Value: Returns a reference to the internal collection")
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, not a copy. Items added through it skip Add, and Item
            ' fails on any that is not a clsPaySick.
            CollectionObj = mcolPaySick
        End Get
    End Property

'@Description("Add: Creates a new clsPaySick object and adds it to the internal collection")
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySick
        On Error GoTo ErrHndl

        Dim objPaySick As clsPaySick

        objPaySick = New clsPaySick
        ' An empty key adds the item unkeyed, so it is reachable only by index. A key already
        ' present raises an error.
        If Len(vstrKey) = 0 Then
            mcolPaySick.Add(objPaySick)
        Else
            mcolPaySick.Add(objPaySick, vstrKey)
        End If

        Add = objPaySick

TidyAndExit:
        objPaySick = Nothing
        Exit Function

ErrHndl:
        With Err
            ' Relabels only a bare assembly-name source, then re-raises with the number and
            ' description unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsPaySicks.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

'@Description("Item: Allows a clsPaySick object reference to be returned from the collection")
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySick
        Get
            Item = mcolPaySick.Item(vvntIndexOrKey)
        End Get
    End Property

'@Description("Count: Returns the number of objects held by the internal collection")
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPaySick.Count()
        End Get
    End Property

'@Description("Remove: Attempts to remove the object referred to from the collection")
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPaySick.Remove(vvntIndexOrKey)
    End Sub

'@Description("Clear: Remove all objects from the collection")
    Public Sub Clear()
        Dim lngLoop As Integer

        ' Runs from the end so removals never shift indices still to visit.
        For lngLoop = mcolPaySick.Count() To 1 Step -1
            mcolPaySick.Remove(lngLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolPaySick = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPaySick = Nothing
    End Sub

End Class
