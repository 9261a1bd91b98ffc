''' <summary>
''' Keeps an ordered, optionally keyed list of clsAEContact objects in a Visual Basic Collection
''' that the constructor creates. Add makes a new empty contact, stores it and returns it for the
''' caller to fill in. Item, Count, Remove and Clear all act on the same Collection, which
''' CollectionObj also hands out live.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAEContacts")> _
Public Class clsAEContacts

    Private Const mstr_MODULE_NAME As String = "clsAEContacts"
    Private mcolAEContact As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolAEContact
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsAEContact
        ' Call the constructor in the class module so that any compulsory values
        ' can be set in this class module
        On Error GoTo Add_Error

        Dim cobjToAdd As New clsAEContact

        ' An empty or Nothing key gives Len 0, so the object is added without a key and can then
        ' be reached only by position.
        If Len(vstrKey) = 0 Then
            mcolAEContact.Add(cobjToAdd)
        Else
            ' A non-empty key must be unique in the collection. A duplicate makes Collection.Add
            ' raise an error, which the handler below passes on to the caller.
            mcolAEContact.Add(cobjToAdd, vstrKey)
        End If

        Add = cobjToAdd
        cobjToAdd = Nothing

        Exit Function

Add_Error:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsAEContacts.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAEContact
        Get
            Item = mcolAEContact.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolAEContact.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolAEContact.Remove(vvntIndexOrKey)

        Exit Sub

    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        lngCount = mcolAEContact.Count
        ' Removes from the last position down to 1, so each index used is still valid when it is
        ' removed. With Count 3 it removes 3, then 2, then 1.
        Do While (lngCount >= 1)
            mcolAEContact.Remove(lngCount)
            lngCount = lngCount - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolAEContact = New Collection
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolAEContact = Nothing
    End Sub

End Class
