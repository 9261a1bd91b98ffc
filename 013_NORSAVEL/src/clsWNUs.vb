''' <summary>
''' Keeps an ordered set of clsWNU objects in a VB Collection that the constructor creates,
''' reachable by 1-based index or by an optional string key. Add creates and stores a new object for
''' the caller to fill, while Append stores one the caller has already built. Both re-raise any
''' Collection error, such as a duplicate key.
''' </summary>
Friend Class clsWNUs
    Private Const mstr_MODULE_NAME As String = "clsWNUs"


    Private mcolWNU As Collection

    'Collection as read only so it can't be changed from outside the object
    ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolWNU
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsWNU

        On Error GoTo ErrLabel

        Dim objNew As clsWNU

        objNew = New clsWNU

        ' An empty key stores the object unkeyed, so it can later be reached only by index.
        If Len(vstrKey) = 0 Then
            mcolWNU.Add(objNew)
        Else
            mcolWNU.Add(objNew, vstrKey)
        End If

        'return the new object
        Add = objNew
        objNew = Nothing
        Exit Function

ErrLabel:
        ' Errors whose source is this assembly get the module name as their source before being
        ' raised again to the caller.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsWNU
        Get

            'return the specified member
            Item = mcolWNU.Item((vvntIndexOrKey))

        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolWNU.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolWNU.Remove((vvntIndexOrKey))
    End Sub

    Public Sub Clear()

        Dim lngLoop As Integer

        ' Removing from the last index downward keeps every remaining index valid; counting upward
        ' would skip members as the collection shifts.
        For lngLoop = mcolWNU.Count To 1 Step -1
            Call mcolWNU.Remove(lngLoop)
        Next

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolWNU = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Me.Clear()
        mcolWNU = Nothing
    End Sub

    Public Function Append(ByRef robjWNU As clsWNU, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrLabel

        If Len(vstrKey) = 0 Then
            mcolWNU.Add(robjWNU)
        Else
            mcolWNU.Add(robjWNU, vstrKey)
        End If

        ' True is returned only on success; a failure raises an error rather than returning False.
        Append = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
