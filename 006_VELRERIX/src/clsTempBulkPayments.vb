' Manages clsTempBulkPayment rows in a 1-based VB Collection with optional string keys. The
' constructor creates the collection before any other call. Add creates and stores a row and
' returns that same object. Item, Count and Remove delegate to the collection, and Clear removes
' rows from the end.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempBulkPayments_NET.clsTempBulkPayments")> Public Class clsTempBulkPayments

    Private Const mstr_MODULE_NAME As String = "clsTempBulkPayments"

    Private mcolTempBulkPayment As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempBulkPayment
        End Get
    End Property
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBulkPayment
        On Error GoTo ErrLabel

        Dim lobjTempBulkPayment As New clsTempBulkPayment

        If Len(vstrKey) = 0 Then
            ' No key is stored when vstrKey is empty or Nothing; a repeated key throws inside
            ' Collection.Add and is re-raised below.
            mcolTempBulkPayment.Add(lobjTempBulkPayment)
        Else
            mcolTempBulkPayment.Add(lobjTempBulkPayment, vstrKey)
        End If

        Add = lobjTempBulkPayment
        lobjTempBulkPayment = Nothing

        Exit Function

ErrLabel:
        With Err
            ' Only a Source equal to this assembly's name is replaced with the method name, so
            ' callers can tell where the error arose; a foreign Source is kept.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempBulkPayments.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBulkPayment
        Get
            Item = mcolTempBulkPayment.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBulkPayment.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempBulkPayment.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intLoop As Integer

        ' Descending removal keeps each index valid; on an empty collection the loop body never
        ' runs.
        For intLoop = mcolTempBulkPayment.Count To 1 Step -1
            mcolTempBulkPayment.Remove(intLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolTempBulkPayment = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        ' Clears all rows and then sets the field to Nothing; every other member fails after this
        ' until the collection is recreated.
        Clear()
        mcolTempBulkPayment = Nothing
    End Sub
End Class
