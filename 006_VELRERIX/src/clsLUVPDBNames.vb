' Keeps clsLUVPDBName objects in a 1-based Visual Basic Collection, optionally under a string key.
' Add creates, stores and returns the same object, so callers fill it in afterwards. Item, Count,
' Remove, Clear and CollectionObj all share that one Collection, which the finalizer empties.
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsLUVPDBNames_NET.clsLUVPDBNames")> _
Public Class clsLUVPDBNames

    Private Const mstr_MODULE_NAME As String = "clsLUVPDBNames"
    Private mcolLUVPDBName As Collection


    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolLUVPDBName
        End Get
    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsLUVPDBName
        On Error GoTo ErrHandler

        Dim objNew As clsLUVPDBName

        objNew = New clsLUVPDBName

        If Len(vstrKey) = 0 Then
            mcolLUVPDBName.Add(objNew)
        Else
            mcolLUVPDBName.Add(objNew, vstrKey)
        End If

        Add = objNew

        Exit Function

ErrHandler:
        With Err
            ' Unlike clsLUTaxYears and clsLUTitles, this compares Source with
            ' My.Application.Info.AssemblyName case-sensitively, so a Source differing only in
            ' case keeps its original value.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsLUVPDBNames.Add"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUVPDBName
        Get
            Item = mcolLUVPDBName.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolLUVPDBName.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolLUVPDBName.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Iterating downward keeps the index valid as the Collection shrinks. On an empty
        ' collection the loop runs zero times.
        For lngCount = mcolLUVPDBName.Count To 1 Step -1
            mcolLUVPDBName.Remove(lngCount)
        Next

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolLUVPDBName = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolLUVPDBName = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
