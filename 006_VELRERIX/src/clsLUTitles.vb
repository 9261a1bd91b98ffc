' Keeps clsLUTitle objects in a 1-based Visual Basic Collection, optionally under a string key.
' Add creates the title, stores it and returns that same reference, so properties set on the
' result afterwards show in the stored item. Item, Count, Remove and Clear work on the same
' Collection, which CollectionObj also hands out directly.
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsLUTitles_NET.clsLUTitles")> _
Public Class clsLUTitles

    Private Const mstr_MODULE_NAME As String = "clsLUTitles"
    Private mcolLUTitle As Collection


    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolLUTitle
        End Get
    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTitle
        On Error GoTo ErrHandler

        Dim objNew As clsLUTitle

        objNew = New clsLUTitle

        If Len(vstrKey) = 0 Then
            mcolLUTitle.Add(objNew)
        Else
            mcolLUTitle.Add(objNew, vstrKey)
        End If

        Add = objNew

        Exit Function

ErrHandler:
        With Err
            ' The Source is replaced with the method name only when it matches this assembly's
            ' name, ignoring case. The error is then re-raised with its original number and
            ' description.
            If UCase(.Source) = UCase(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name) Then
                .Source = "clsLUTitles.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTitle
        Get
            Item = mcolLUTitle.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolLUTitle.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolLUTitle.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Counts down so each Remove hits a position that still exists.
        For lngCount = mcolLUTitle.Count To 1 Step -1
            mcolLUTitle.Remove(lngCount)
        Next

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolLUTitle = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolLUTitle = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
