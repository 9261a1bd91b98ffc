''' <summary>
''' Keyed list of clsP14XML records held in a VB Collection. Positions run from 1, and a key, when
''' given, must be unique within the list.
''' </summary>
Class clsP14XMLs

    Private Const mstr_MODULE_NAME As String = "clsP14XMLs"

    Private mcolP14XML As Collection

    ''' <summary>
    ''' Returns the inner collection itself, so anything added or removed through it changes this
    ''' list too.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP14XML
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP14XML

        On Error GoTo Add_Error

        Dim objP14XML As clsP14XML

        objP14XML = New clsP14XML

        ' With an empty key the record is added without a key and can then be reached only by its
        ' position.
        If Len(vstrKey) = 0 Then
            mcolP14XML.Add(objP14XML)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP14XML.Add(objP14XML, vstrKey)
        End If

        'Return the object created
        Add = objP14XML

        ' Clearing the local variable leaves the record in the list, and the value returned still
        ' refers to it.
        objP14XML = Nothing

        Exit Function

Add_Error:

        With Err
            ' A source other than the assembly name is replaced with this method's name. Number
            ' and description are raised again unchanged, so the caller sees the original error.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP14XMLs.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Takes a 1-based position or a key. An unknown key or an out-of-range position raises an
    ''' error.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP14XML
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            item = CType(mcolP14XML.Item(vvntIndexOrKey), clsP14XML)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML.Count(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Count = mcolP14XML.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML.Remove(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP14XML.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Removes from the last position down, because each removal shifts later items one place
        ' lower. Counting up would skip items and run past the end.
        For lngCount = mcolP14XML.Count To 1 Step -1
            mcolP14XML.Remove(lngCount)
        Next lngCount

    End Sub

    'class constructor
    Private Sub Class_Initialize_Renamed()

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP14XML = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'class destructor
    Private Sub Class_Terminate_Renamed()

        Call Clear()
        'UPGRADE_NOTE: Object mcolP14XML may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolP14XML = Nothing

    End Sub
    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Returns True on success. A failure, such as a key already in use, is raised instead of being
    ''' returned as False.
    ''' </summary>
    Public Function Append(ByRef robjP14XML As clsP14XML, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo Add_Error

        If Len(vstrKey) = 0 Then
            mcolP14XML.Add(robjP14XML)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP14XML.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP14XML.Add(robjP14XML, vstrKey)
        End If

        Append = True

        Exit Function

Add_Error:

        With Err
            ' Errors raised from Append carry the same source text as errors from Add.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP14XMLs.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
