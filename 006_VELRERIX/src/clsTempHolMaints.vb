' Keeps clsTempHolMaint rows in a 1-based VB Collection with optional string keys. The constructor
' creates the collection, so every other member can rely on it. Add creates a row, stores it and
' returns it. Item, Count and Remove delegate to the collection, and Clear empties it from the
' end.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempHolMaints_NET.clsTempHolMaints")> Public Class clsTempHolMaints

    Private Const mstr_MODULE_NAME As String = "clsTempHolMaints"

    Private mcolTempHolMaint As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempHolMaint
        End Get
    End Property
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempHolMaint
        On Error GoTo ErrLabel

        Dim lobjTempHolMaint As New clsTempHolMaint

        ' An empty or Nothing key adds the row unkeyed; a duplicate key makes Collection.Add
        ' throw, and nothing is added.
        If Len(vstrKey) = 0 Then
            mcolTempHolMaint.Add(lobjTempHolMaint)
        Else
            mcolTempHolMaint.Add(lobjTempHolMaint, vstrKey)
        End If

        Add = lobjTempHolMaint
        lobjTempHolMaint = Nothing

        Exit Function

ErrLabel:
        With Err
            ' An error raised in this assembly gets "clsTempHolMaints.Add" as its Source before it
            ' is raised again; any other Source is left as it was.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempHolMaints.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempHolMaint
        Get
            Item = mcolTempHolMaint.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempHolMaint.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempHolMaint.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intLoop As Integer

        ' Removing from the last index down keeps earlier indices stable; an empty collection
        ' skips the loop.
        For intLoop = mcolTempHolMaint.Count To 1 Step -1
            mcolTempHolMaint.Remove(intLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolTempHolMaint = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        ' Empties the collection and drops it; later Add, Item, Count, Remove or Clear calls would
        ' fail on the missing collection.
        Clear()
        mcolTempHolMaint = Nothing
    End Sub
End Class
