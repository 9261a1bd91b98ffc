' Manages a set of clsPartnerDetails objects in a private VB Collection. Callers create members
' through Add and reach them by 1-based position or by string key. CollectionObj hands out the
' inner Collection itself rather than a copy, so additions or removals made through it change what
' Count, Item and Clear see.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPartnerDetailss")> Public Class clsPartnerDetailss


    Private Const mstr_MODULE_NAME As String = "clsPartnerDetailss"

    Private mcolPartnerDetails As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolPartnerDetails
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsPartnerDetails

        On Error GoTo ErrorHandler

        Dim pobjNewMember As clsPartnerDetails
        pobjNewMember = New clsPartnerDetails

        If Len(vstrKey) = 0 Then
            mcolPartnerDetails.Add(pobjNewMember)
        Else
            mcolPartnerDetails.Add(pobjNewMember, vstrKey)
        End If

        Add = pobjNewMember
        ' Dropping the local reference leaves the Collection and the caller's returned value as
        ' the only holders of the new member.
        pobjNewMember = Nothing
        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsPartnerDetailss.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPartnerDetails
        Get
            Item = mcolPartnerDetails.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPartnerDetails.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPartnerDetails.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim pintLoop As Integer

        ' Walks from Count down to 1 so that each Remove targets a position that still exists. On
        ' an empty Collection the loop runs zero times.
        For pintLoop = mcolPartnerDetails.Count To 1 Step -1
            Call mcolPartnerDetails.Remove(pintLoop)
        Next pintLoop

    End Sub


    Private Sub Class_Initialize_Renamed()

        mcolPartnerDetails = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()

        Call Clear()
        mcolPartnerDetails = Nothing

    End Sub
End Class
