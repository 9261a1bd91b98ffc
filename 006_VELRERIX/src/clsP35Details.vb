' Keeps clsP35Detail objects in a 1-based Visual Basic Collection, optionally keyed. Add creates,
' stores and returns the same object for the caller to fill. Item, Count, Remove, Clear and
' CollectionObj all use that one Collection, which the finalizer empties.
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsP35Details_NET.clsP35Details")> _
Public Class clsP35Details

    Private Const mstr_MODULE_NAME As String = "clsP35Details"
    Private mcolP35Detail As Collection


    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP35Detail
        End Get
    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsP35Detail
        On Error GoTo ErrHandler

        Dim objNew As clsP35Detail

        objNew = New clsP35Detail

        If Len(vstrKey) = 0 Then
            mcolP35Detail.Add(objNew)
        Else
            mcolP35Detail.Add(objNew, vstrKey)
        End If

        Add = objNew

        Exit Function

ErrHandler:
        With Err
            ' Compares case-sensitively with My.Application.Info.AssemblyName. A Source differing
            ' in case, or naming another assembly, is passed through unchanged before re-raising.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsP35Details.Add"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP35Detail
        Get
            Item = mcolP35Detail.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP35Detail.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolP35Detail.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        For lngCount = mcolP35Detail.Count To 1 Step -1
            mcolP35Detail.Remove(lngCount)
        Next

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolP35Detail = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        ' Clear runs before the field is set to Nothing, so the stored details are removed from
        ' the Collection during finalization rather than left in it.
        Call Clear()
        mcolP35Detail = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
