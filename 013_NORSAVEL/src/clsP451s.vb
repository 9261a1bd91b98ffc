''' <summary>
''' Keyed list of clsP451 records held in a VB Collection. Positions start at 1 and keys must be
''' unique.
''' </summary>
Class clsP451s

    Private Const mstr_MODULE_NAME As String = "clsP451s"

    Private mcolP451 As Collection

    ''' <summary>
    ''' Hands out the live inner collection, so callers can change this list through it.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP451
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP451

        On Error GoTo Add_Error

        Dim objP451 As clsP451

        objP451 = New clsP451

        ' With no key given, the record is stored without one and can only be found by position.
        If Len(vstrKey) = 0 Then
            mcolP451.Add(objP451)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP451.Add(objP451, vstrKey)
        End If

        'Return the object created
        Add = objP451

        ' Only the local reference is dropped. The record stays in the list and is returned to the
        ' caller.
        objP451 = Nothing

        Exit Function

Add_Error:

        With Err
            ' Keeps the source text when it is already the assembly name and replaces any other.
            ' The error is then raised again with its original number and description.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP451s.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Accepts either a 1-based position or a key. A missing key or a bad position raises an error.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP451
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            item = CType(mcolP451.Item(vvntIndexOrKey), clsP451)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451.Count(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Count = mcolP451.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451.Remove(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP451.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Works backwards because each removal moves the later items down one place. A forward
        ' loop would miss items and overrun the count.
        For lngCount = mcolP451.Count To 1 Step -1
            mcolP451.Remove(lngCount)
        Next lngCount

    End Sub

    'class constructor
    Private Sub Class_Initialize_Renamed()

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP451 = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'class destructor
    Private Sub Class_Terminate_Renamed()

        Call Clear()
        'UPGRADE_NOTE: Object mcolP451 may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolP451 = Nothing

    End Sub
    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' True means the record was stored. A duplicate key or any other failure is raised, never
    ''' returned as False.
    ''' </summary>
    Public Function Append(ByRef robjP451 As clsP451, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo Add_Error

        If Len(vstrKey) = 0 Then
            mcolP451.Add(robjP451)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP451.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP451.Add(robjP451, vstrKey)
        End If

        Append = True

        Exit Function

Add_Error:

        With Err
            ' Errors raised here carry the same source text as errors from Add.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP451s.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
