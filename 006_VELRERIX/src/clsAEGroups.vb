''' <summary>
''' Wraps a Visual Basic Collection of clsAEGroup objects, created in the constructor, behind Add,
''' Item, Count, Remove and Clear, and also lets For Each run directly over the wrapper. Add builds
''' an empty group, stores it under an optional key and returns it so the caller can set its fields
''' afterwards. CollectionObj returns the same live Collection, so changes made through it show up
''' in Count, Item and enumeration.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAEGroups")> _
Public Class clsAEGroups

    Private Const mstr_MODULE_NAME As String = "clsAEGroups"
    Private mcolAEGroup As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolAEGroup
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsAEGroup
        ' Call the constructor in the class module so that any compulsory values
        ' can be set in this class module
        On Error GoTo Add_Error

        Dim cobjToAdd As New clsAEGroup

        If Len(vstrKey) = 0 Then
            mcolAEGroup.Add(cobjToAdd)
        Else
            mcolAEGroup.Add(cobjToAdd, vstrKey)
        End If

        Add = cobjToAdd
        cobjToAdd = Nothing

        Exit Function

Add_Error:

        With Err
            ' Only errors whose Source is this assembly's name get the method name as their
            ' Source. Errors raised elsewhere keep their own Source, and the number and
            ' description are passed on unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsAEGroups.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' A numeric argument selects by 1-based position and a string selects by key. An out-of-range
    ''' index or an unknown key makes the Collection raise an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAEGroup
        Get
            Item = mcolAEGroup.Item(vvntIndexOrKey)
        End Get
    End Property

    ' Lets For Each run over the members.
    Public Function GetEnumerator() As System.Collections.IEnumerator
        GetEnumerator = mcolAEGroup.GetEnumerator()
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolAEGroup.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolAEGroup.Remove(vvntIndexOrKey)

        Exit Sub

    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        lngCount = mcolAEGroup.Count
        Do While (lngCount >= 1)
            mcolAEGroup.Remove(lngCount)
            lngCount = lngCount - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolAEGroup = New Collection
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolAEGroup = Nothing
    End Sub

End Class
