' Keeps clsPayNI objects in a VB Collection that New creates, adds them one at a time through Add,
' and reaches them by 1-based position or by string key through Item and Remove.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayNIs_NET.clsPayNIs")> Public Class clsPayNIs

    Private Const mstr_MODULE_NAME As String = "clsPayNIs"
    Private mcolPayNI As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolPayNI
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsPayNI
        On Error GoTo ErrHandler
        Dim objNewMember As clsPayNI
        objNewMember = New clsPayNI
        With objNewMember
            If Len(vstrKey) = 0 Then
                mcolPayNI.Add(objNewMember)
            Else
                mcolPayNI.Add(objNewMember, vstrKey)
            End If
            Add = objNewMember
            objNewMember = Nothing
        End With
        Exit Function
ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Errors whose source is this assembly are relabelled clsPayNIs.Add; any error, such
            ' as a duplicate key, is then raised again with its number and text.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayNI
        Get
            Item = mcolPayNI.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPayNI.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPayNI.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim i As Integer
        ' Counts down because each Remove shifts later items left: with 3 items, removing
        ' positions 1, 2 and 3 in order would fail at 3 once only one item remained.
        For i = mcolPayNI.Count To 1 Step -1
            mcolPayNI.Remove(i)
        Next i
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolPayNI = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPayNI = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
