''' <summary>
''' Stores clsAudit entries in a Visual Basic Collection created by the constructor. Add returns
''' each new empty entry for the caller to fill in, and Item, Count, Remove and Clear act on the
''' same Collection that CollectionObj exposes.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAudits_NET.clsAudits")> _
Public Class clsAudits

    Private Const mstr_MODULE_NAME As String = "clsAudits"
    Private mcolAudit As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolAudit
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsAudit
        ' Call the constructor in the class module so that any compulsory values
        ' can be set in this class module
        On Error GoTo Add_Error

        Dim cobjToAdd As New clsAudit

        If Len(vstrKey) = 0 Then
            mcolAudit.Add(cobjToAdd)
        Else
            mcolAudit.Add(cobjToAdd, vstrKey)
        End If

        Add = cobjToAdd
        cobjToAdd = Nothing

        Exit Function

Add_Error:

        With Err
            ' Source is compared with the application title, ignoring case, while the other
            ' collection classes compare it with the assembly name. Only a match is replaced with
            ' the method name before the error is raised again to the caller.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsAudits.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAudit
        Get
            Item = mcolAudit.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolAudit.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolAudit.Remove(vvntIndexOrKey)

        Exit Sub

    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        lngCount = mcolAudit.Count
        ' Removing from the end down to 1 empties the collection. On an empty collection Count is
        ' 0 and the loop does not run.
        Do While (lngCount >= 1)
            mcolAudit.Remove(lngCount)
            lngCount = lngCount - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolAudit = New Collection
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolAudit = Nothing
    End Sub

End Class
