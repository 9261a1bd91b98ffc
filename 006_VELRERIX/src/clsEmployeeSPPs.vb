' Keeps clsEmployeeSPP objects in a Visual Basic Collection created by the constructor, so the
' list exists and is empty from the start. Add builds each new object, stores it under an optional
' key and hands it back to be filled in, while Item, Count and Remove delegate to the same
' collection. CollectionObj returns that collection itself, so changes made through it are seen by
' this class.
Imports NORSAVELDA
Imports System.Runtime.InteropServices

<ProgId("clsEmployeeSPPs_NET.clsEmployeeSPPs")> Public Class clsEmployeeSPPs
    Private Const mstr_MODULE_NAME As String = "clsEmployeeSPPs"

    Private mcolEmployeeSPP As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSPP
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSPP
        On Error GoTo PROC_ERR

        Dim objEmployeeSPP As clsEmployeeSPP
        objEmployeeSPP = New clsEmployeeSPP

        ' Len of an empty key is 0, so the object is added without a key; a duplicate key raises
        ' an error inside Collection.Add, and the handler re-raises it.
        If Len(vstrKey) = 0 Then
            mcolEmployeeSPP.Add(objEmployeeSPP)
        Else
            mcolEmployeeSPP.Add(objEmployeeSPP, vstrKey)
        End If

        'return the object created
        Add = objEmployeeSPP
        objEmployeeSPP = Nothing
    Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEmployeeSPPs.Add"
            End If
            'raise the error back to the calling procedure
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSPP
        Get
            Item = mcolEmployeeSPP.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeeSPP.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolEmployeeSPP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngIndex As Integer

        ' Working backwards means each Remove takes the current last item, so no later entry
        ' shifts under the loop index.
        For lngIndex = mcolEmployeeSPP.Count To 1 Step -1
            mcolEmployeeSPP.Remove(lngIndex)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeSPP = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolEmployeeSPP = Nothing
    End Sub

End Class
