' Keeps an ordered, optionally keyed list of clsLUTaxYear objects inside a Visual Basic Collection
' that the constructor creates and the finalizer empties. Add builds the object and stores it
' before handing it back, so callers fill in its properties afterwards. Item, Count, Remove and
' Clear all act on that same inner Collection, whose positions are 1-based.
Option Strict Off
Option Explicit On

Imports NORSAVELDA
Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsLUTaxYears_NET.clsLUTaxYears")> _
Public Class clsLUTaxYears

    Private Const mstr_MODULE_NAME As String = "clsLUTaxYears"
    Private mcolLUTaxYear As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolLUTaxYear
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTaxYear
        On Error GoTo ErrHandler

        Dim objNew As clsLUTaxYear

        objNew = New clsLUTaxYear

        ' An empty key stores the item unkeyed, so it can only be reached by position. A key
        ' already present makes Collection.Add raise, which goes to ErrHandler.
        If Len(vstrKey) = 0 Then
            mcolLUTaxYear.Add(objNew)
        Else
            mcolLUTaxYear.Add(objNew, vstrKey)
        End If

        Add = objNew

        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = UCase(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name) Then
                .Source = "clsLUTaxYears.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTaxYear
        Get
            Item = mcolLUTaxYear.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolLUTaxYear.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolLUTaxYear.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Removes from the last position down, because each removal shifts later items toward 1.
        For lngCount = mcolLUTaxYear.Count To 1 Step -1
            mcolLUTaxYear.Remove(lngCount)
        Next

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolLUTaxYear = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolLUTaxYear = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
