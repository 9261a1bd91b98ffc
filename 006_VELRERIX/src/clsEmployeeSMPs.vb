' Wraps a Visual Basic Collection of clsEmployeeSMP objects that is created in the constructor and
' exposed both through member methods and directly via CollectionObj. Add creates the object
' itself and returns it for the caller to fill in. Item, Remove and Count pass straight through to
' the collection, which is 1-based and accepts either a position or a string key.
Imports NORSAVELDA
Imports System.Runtime.InteropServices

<ProgId("clsEmployeeSMPs_NET.clsEmployeeSMPs")> Public Class clsEmployeeSMPs
    Private Const mstr_MODULE_NAME As String = "clsEmployeeSMPs"

    Private mcolEmployeeSMP As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSMP
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSMP
        On Error GoTo PROC_ERR

        Dim objEmployeeSMP As clsEmployeeSMP
        objEmployeeSMP = New clsEmployeeSMP

        ' An empty key adds the item without a key, so it can be reached only by position; a key
        ' already present makes Collection.Add raise an error, which PROC_ERR passes back to the
        ' caller.
        If Len(vstrKey) = 0 Then
            mcolEmployeeSMP.Add(objEmployeeSMP)
        Else
            mcolEmployeeSMP.Add(objEmployeeSMP, vstrKey)
        End If

        'return the object created
        Add = objEmployeeSMP
        objEmployeeSMP = Nothing
    Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEmployeeSMPs.Add"
            End If
            'raise the error back to the calling procedure
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSMP
        Get
            Item = mcolEmployeeSMP.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeeSMP.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolEmployeeSMP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngIndex As Integer

        ' Removing from the last position down keeps each index valid, since removing an earlier
        ' item shifts the later ones down by one.
        For lngIndex = mcolEmployeeSMP.Count To 1 Step -1
            mcolEmployeeSMP.Remove(lngIndex)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeSMP = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolEmployeeSMP = Nothing
    End Sub

End Class
