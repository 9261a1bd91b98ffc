' Keeps clsTempBulkEmpAddDed rows in a 1-based VB Collection, with optional string keys. New
' creates the collection first. Add makes and stores a new row and returns it for the caller to
' fill. Item, Count and Remove go straight to the collection, and Clear empties it from the last
' index down.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempBulkEmpAddDeds_NET.clsTempBulkEmpAddDeds")> Public Class clsTempBulkEmpAddDeds

    Private Const mstr_MODULE_NAME As String = "clsTempBulkEmpAddDeds"

    Private mcolTempBulkEmpAddDed As Collection

    ''' <summary>
    ''' Hands out the inner collection itself, so edits made through it affect this wrapper
    ''' directly.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempBulkEmpAddDed
        End Get
    End Property
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBulkEmpAddDed
        On Error GoTo ErrLabel

        Dim lobjTempBulkEmpAddDed As New clsTempBulkEmpAddDed

        ' An empty or Nothing key adds without a key. A duplicate key makes Collection.Add throw,
        ' and the error is re-raised from ErrLabel with nothing added.
        If Len(vstrKey) = 0 Then
            mcolTempBulkEmpAddDed.Add(lobjTempBulkEmpAddDed)
        Else
            mcolTempBulkEmpAddDed.Add(lobjTempBulkEmpAddDed, vstrKey)
        End If

        Add = lobjTempBulkEmpAddDed
        lobjTempBulkEmpAddDed = Nothing

        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempBulkEmpAddDeds.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Because Option Strict is Off, the Object from the collection converts to
    ''' clsTempBulkEmpAddDed implicitly; an index outside 1 to Count, or an unknown key, throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBulkEmpAddDed
        Get
            Item = mcolTempBulkEmpAddDed.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBulkEmpAddDed.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempBulkEmpAddDed.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intLoop As Integer

        ' Removing from the top index down means no index shifts under the loop; counting up would
        ' skip every other item.
        For intLoop = mcolTempBulkEmpAddDed.Count To 1 Step -1
            mcolTempBulkEmpAddDed.Remove(intLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolTempBulkEmpAddDed = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        ' Empties the collection, then drops it; once this runs, Add, Item, Count, Remove and
        ' Clear fail until a collection is assigned again.
        Clear()
        mcolTempBulkEmpAddDed = Nothing
    End Sub
End Class
