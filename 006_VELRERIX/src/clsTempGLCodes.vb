' Keeps clsTempGLCode lines in a 1-based VB Collection, optionally keyed by string. New builds the
' collection. Add creates a line, stores it and returns it for the caller to populate. Item, Count
' and Remove pass through to the collection, and Clear removes lines by index from the end.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempGLCodes_NET.clsTempGLCodes")> Public Class clsTempGLCodes
    Private Const mstr_MODULE_NAME As String = "clsTempGLCodes"

    Private mcolTempGLCode As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempGLCode
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempGLCode
        On Error GoTo ErrLabel

        Dim lobjTempGLCode As New clsTempGLCode

        ' An empty or Nothing key adds the line unkeyed; a key already in use throws, and ErrLabel
        ' re-raises it with nothing stored.
        If Len(vstrKey) = 0 Then
            mcolTempGLCode.Add(lobjTempGLCode)
        Else
            mcolTempGLCode.Add(lobjTempGLCode, vstrKey)
        End If

        Add = lobjTempGLCode
        ' Clearing the local only releases this variable; the object lives on through the
        ' collection and the returned reference.
        lobjTempGLCode = Nothing

        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempGLCodes.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempGLCode
        Get
            ' The Object returned by the collection converts to clsTempGLCode implicitly because
            ' Option Strict is Off; a bad index or key throws.
            Item = mcolTempGLCode.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempGLCode.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempGLCode.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intLoop As Integer

        ' Runs from Count down to 1, so each index stays valid as items go; zero items means zero
        ' passes.
        For intLoop = mcolTempGLCode.Count To 1 Step -1
            mcolTempGLCode.Remove(intLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolTempGLCode = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        ' Clears and then releases the collection; any later member call fails until a new
        ' collection is set.
        Clear()
        mcolTempGLCode = Nothing
    End Sub

End Class
