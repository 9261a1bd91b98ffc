''' <summary>
''' Keeps clsCISXML objects in a VB Collection, reachable by 1-based position or by an optional
''' string key. Add builds a new object and returns it for the caller to fill in, while Append
''' stores one built elsewhere. Both let the Collection reject a duplicate key and then re-raise
''' that error. The Collection is created in the constructor, so the class is usable straight after
''' New.
''' </summary>
Friend Class clsCISXMLs
    Private Const mstr_MODULE_NAME As String = "clsCISXMLs"

    Private mcolCISXML As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolCISXML
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsCISXML

        On Error GoTo ErrLabel

        Dim objNewMember As clsCISXML
        objNewMember = New clsCISXML

        ' With an empty key the object is added without one, so it can then be found only by
        ' position.
        If Len(vstrKey) = 0 Then
            mcolCISXML.Add(objNewMember)
        Else
            mcolCISXML.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrLabel:
        ' The error is re-raised to the caller; Source is replaced only when it still holds the
        ' assembly name, which keeps a deeper origin intact.
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCISXMLs.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsCISXML
        Get
            item = CType(mcolCISXML.Item(vvntIndexOrKey), clsCISXML)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCISXML.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCISXML.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        ' Removal runs from the last index down, because each removal shifts later items left and
        ' counting up would skip items.
        For lngCount = mcolCISXML.Count To 1 Step -1
            mcolCISXML.Remove(lngCount)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolCISXML = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Me.Clear()
        mcolCISXML = Nothing
    End Sub

    Public Function Append(ByRef robjCISXML As clsCISXML, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrLabel

        If Len(vstrKey) = 0 Then
            mcolCISXML.Add(robjCISXML)
        Else
            mcolCISXML.Add(robjCISXML, vstrKey)
        End If

        ' Reaching this line means the add succeeded; a failure re-raises rather than returning
        ' False.
        Append = True

        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCISXMLs.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
