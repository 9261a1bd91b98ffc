' Wraps a Visual Basic Collection of clsEndOfYearPayAEO objects, created in the constructor. Add
' constructs the object, stores it with an optional key and returns it for the caller to populate.
' Item, Count and Remove pass through to the collection, and CollectionObj returns that same
' collection instance.
Imports NORSAVELDA
Imports System.Runtime.InteropServices

<ProgId("clsEndOfYearPayAEOs_NET.clsEndOfYearPayAEOs")> Public Class clsEndOfYearPayAEOs
    Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEOs"

    Private mcolEndOfYearPayAEO As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEndOfYearPayAEO
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEndOfYearPayAEO
        On Error GoTo PROC_ERR

        Dim objEndOfYearPayAEO As clsEndOfYearPayAEO
        objEndOfYearPayAEO = New clsEndOfYearPayAEO

        ' An empty key means the object is added without a key; a duplicate key raises an error
        ' that PROC_ERR re-raises, naming this method as the source when the source was the
        ' assembly name.
        If Len(vstrKey) = 0 Then
            mcolEndOfYearPayAEO.Add(objEndOfYearPayAEO)
        Else
            mcolEndOfYearPayAEO.Add(objEndOfYearPayAEO, vstrKey)
        End If

        'return the object created
        Add = objEndOfYearPayAEO
        objEndOfYearPayAEO = Nothing
    Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEndOfYearPayAEOs.Add"
            End If
            'raise the error back to the calling procedure
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' A position outside 1 to Count, or a key not present, raises an error from the collection
    ''' that this property does not catch.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEndOfYearPayAEO
        Get
            Item = mcolEndOfYearPayAEO.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEndOfYearPayAEO.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolEndOfYearPayAEO.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngIndex As Integer

        ' Removing from the end keeps the remaining indices stable during the loop.
        For lngIndex = mcolEndOfYearPayAEO.Count To 1 Step -1
            mcolEndOfYearPayAEO.Remove(lngIndex)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEndOfYearPayAEO = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolEndOfYearPayAEO = Nothing
    End Sub

End Class
