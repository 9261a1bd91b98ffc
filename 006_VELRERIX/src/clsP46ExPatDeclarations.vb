' Groups clsP46ExPatDeclaration records in a VB Collection that the constructor creates, so every
' method can rely on it existing. Add is the path for new records: it constructs the record,
' stores it and returns the same reference, so properties set afterwards are seen through Item as
' well. Remove and Clear take records out, while Count and Item read without changing anything.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP46ExPatDeclarations_NET.clsP46ExPatDeclarations")> Public Class clsP46ExPatDeclarations

    Private Const mstr_MODULE_NAME As String = "clsP46ExPatDeclarations"

    Private mcolP46ExPatDeclaration As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP46ExPatDeclaration
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP46ExPatDeclaration
        On Error GoTo Add_Err

        Dim objP46ExPatDeclaration As clsP46ExPatDeclaration

        objP46ExPatDeclaration = New clsP46ExPatDeclaration

        ' Len of an empty key is 0, which selects the unkeyed Add; keys are compared without
        ' regard to case, so "A" and "a" clash.
        If Len(vstrKey) = 0 Then
            mcolP46ExPatDeclaration.Add(objP46ExPatDeclaration)
        Else
            mcolP46ExPatDeclaration.Add(objP46ExPatDeclaration, vstrKey)
        End If

        Add = objP46ExPatDeclaration
        objP46ExPatDeclaration = Nothing

        Exit Function

Add_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP46ExPatDeclaration
        Get
            Item = mcolP46ExPatDeclaration.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP46ExPatDeclaration.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolP46ExPatDeclaration.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCounter As Integer

        ' Going downward also handles an empty set: with Count at 0 the loop runs no times.
        For lngCounter = mcolP46ExPatDeclaration.Count To 1 Step -1
            mcolP46ExPatDeclaration.Remove(lngCounter)
        Next lngCounter

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolP46ExPatDeclaration = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolP46ExPatDeclaration = Nothing
    End Sub

End Class
