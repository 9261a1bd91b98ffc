''' <summary>
''' Keyed list of clsP453 records held in a VB Collection. Positions start at 1, and each key may be
''' used only once.
''' </summary>
Class clsP453s

    Private Const mstr_MODULE_NAME As String = "clsP453s"

    Private mcolP453 As Collection

    ''' <summary>
    ''' Returns the collection itself rather than a copy, so changes made through it reach this
    ''' list.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP453
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP453

        On Error GoTo Add_Error

        Dim objP453 As clsP453

        objP453 = New clsP453

        ' An empty key stores the record unkeyed, so it is reachable only by position.
        If Len(vstrKey) = 0 Then
            mcolP453.Add(objP453)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP453.Add(objP453, vstrKey)
        End If

        'Return the object created
        Add = objP453

        ' Releases the local variable only. The list and the caller both still hold the new
        ' record.
        objP453 = Nothing

        Exit Function

Add_Error:

        With Err
            ' Any source other than the assembly name is overwritten with this method's name. The
            ' original number and description are raised again.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP453s.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Takes a 1-based position or a key. An unknown key or an out-of-range position raises an
    ''' error.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP453
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            item = CType(mcolP453.Item(vvntIndexOrKey), clsP453)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453.Count(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Count = mcolP453.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453.Remove(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP453.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Goes from the end towards the start because each removal shifts later items down. Going
        ' forwards would skip every other item.
        For lngCount = mcolP453.Count To 1 Step -1
            mcolP453.Remove(lngCount)
        Next lngCount

    End Sub

    'class constructor
    Private Sub Class_Initialize_Renamed()

        'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolP453 = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'class destructor
    Private Sub Class_Terminate_Renamed()

        Call Clear()
        'UPGRADE_NOTE: Object mcolP453 may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolP453 = Nothing

    End Sub
    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Success gives True. A failure such as a repeated key is raised to the caller instead of
    ''' giving False.
    ''' </summary>
    Public Function Append(ByRef robjP453 As clsP453, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo Add_Error

        If Len(vstrKey) = 0 Then
            mcolP453.Add(robjP453)
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolP453.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcolP453.Add(robjP453, vstrKey)
        End If

        Append = True

        Exit Function

Add_Error:

        With Err
            ' The source text for errors raised here is the same as for errors from Add.
            If .Source <> My.Application.Info.AssemblyName Then .Source = "clsP453s.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
