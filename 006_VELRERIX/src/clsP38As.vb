' Holds clsP38A objects in an inner Collection and hands out new ones through Add. Add inserts the
' instance before returning it, so edits the caller makes through the returned reference show up
' in the set. Elements are read and removed by 1-based position or string key, and Clear removes
' them all.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP38As_NET.clsP38As")> Public Class clsP38As

    Private Const mstr_MODULE_NAME As String = "clsP38As"

    Private mcolP38A As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP38A
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP38A
        On Error GoTo Add_Err

        Dim objP38A As clsP38A

        objP38A = New clsP38A

        If Len(vstrKey) = 0 Then
            mcolP38A.Add(objP38A)
        Else
            mcolP38A.Add(objP38A, vstrKey)
        End If

        Add = objP38A
        objP38A = Nothing

        Exit Function

Add_Err:
        ' An error whose Source is this assembly gets this class and method as its Source, while
        ' any other Source is kept; the error is then raised again with its number and description
        ' unchanged.
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP38A
        Get
            Item = mcolP38A.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP38A.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolP38A.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCounter As Integer

        For lngCounter = mcolP38A.Count To 1 Step -1
            mcolP38A.Remove(lngCounter)
        Next lngCounter

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolP38A = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolP38A = Nothing
    End Sub

End Class
