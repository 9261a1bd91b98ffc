' Wraps a VB Collection of clsTempBatchInput objects, indexed from 1 and optionally keyed by
' string. New creates the inner collection, so every other member has a collection to work on. Add
' builds a fresh item, stores it and returns it for the caller to fill. Item, Count and Remove
' pass straight through to the collection, and Clear removes items by index from the end.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempBatchInputs_NET.clsTempBatchInputs")> Public Class clsTempBatchInputs

    Private Const mstr_MODULE_NAME As String = "clsTempBatchInputs"

    Private mcolTempBatchInput As Collection

    ''' <summary>
    ''' Returns the live inner collection rather than a copy, so anything added through it skips Add
    ''' and its typed items.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempBatchInput
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBatchInput
        On Error GoTo ErrLabel

        Dim lobjBatchInput As New clsTempBatchInput

        ' An empty or Nothing key stores the item unkeyed. If the key already exists,
        ' Collection.Add throws, control jumps to ErrLabel, and nothing is stored.
        If Len(vstrKey) = 0 Then
            mcolTempBatchInput.Add(lobjBatchInput)
        Else
            mcolTempBatchInput.Add(lobjBatchInput, vstrKey)
        End If

        Add = lobjBatchInput
        lobjBatchInput = Nothing

        Exit Function

ErrLabel:
        With Err
            ' An error raised in this assembly carries the assembly name as Source; that name is
            ' swapped for the method name before re-raising, while a Source set elsewhere passes
            ' through unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempBatchInputs.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBatchInput
        Get
            Item = mcolTempBatchInput.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBatchInput.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempBatchInput.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intLoop As Integer
        ' Counting down from Count keeps each remaining index valid as items are removed; an empty
        ' collection runs the loop zero times.
        For intLoop = mcolTempBatchInput.Count To 1 Step -1
            mcolTempBatchInput.Remove(intLoop)
        Next intLoop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolTempBatchInput = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        mcolTempBatchInput = Nothing
    End Sub

End Class
