''' <summary>
''' Keyed list of clsEmployeeASPP objects built on a Visual Basic Collection, with 1-based positions
''' and case-insensitive keys. It carries no ProgId attribute, unlike the other list classes.
''' </summary>
Public Class clsEmployeeASPPs
    Private Const mstr_MODULE_NAME As String = "clsEmployeeASPPs"

    Private mcolEmployeeASPP As Collection

    ''' <summary>
    ''' Gives out the live Collection. Additions made through it skip Add, and any that are not
    ''' clsEmployeeASPP make Item raise InvalidCastException.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        '********************************************************************************
        'Description:   Allow other modules access to collection object
        'Parameters:    None
        'Return:        Collection - collection itself
        'Notes:         N/a
        '********************************************************************************
        Get
            CollectionObj = mcolEmployeeASPP
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeASPP
        '********************************************************************************
        'Description:   Add a new object to the collection [optionally with a unique
        '               key value]
        'Parameters:    vstrKey
        'Return:        clsEmployeeASPP
        'Notes:         N/a
        '********************************************************************************
        On Error GoTo ErrorTrap

        Const strPROCEDURE_NAME As String = "Add"

        Dim objNewMember As clsEmployeeASPP

        objNewMember = New clsEmployeeASPP

        ' "" and Nothing both give Len 0, so the record is added without a key.
        If Len(vstrKey) = 0 Then
            Call mcolEmployeeASPP.Add(objNewMember)
        Else
            ' A key already used, in any letter case, makes Collection.Add raise an error. The
            ' record is not added.
            Call mcolEmployeeASPP.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember

        objNewMember = Nothing

        Exit Function

ErrorTrap:
        Dim objError As ErrObject

        objError = Err()

        ' Only errors raised in this assembly get the Source "clsEmployeeASPPs.Add".
        If objError.Source = My.Application.Info.AssemblyName Then
            objError.Source = mstr_MODULE_NAME & "." & strPROCEDURE_NAME
        End If

        ' Re-raises the error, so the caller never receives a record from a failed Add.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' A number selects by position from 1, and a string selects by key. A missing entry raises an
    ''' error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeASPP
        '********************************************************************************
        'Description:   Return a reference to an object in the collection either by its
        '               index number or its key value
        'Parameters:    vvntIndexOrKey
        'Return:        clsEmployeeASPP
        'Notes:         N/a
        '********************************************************************************
        Get
            Item = mcolEmployeeASPP.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        '********************************************************************************
        'Description:   Returns the number of objects in the collection
        'Parameters:    None
        'Return:        The number of objects in the collection
        'Notes:         N/a
        '********************************************************************************
        Get
            Count = mcolEmployeeASPP.Count
        End Get
    End Property

    ''' <summary>
    ''' Raises an error for a missing position or key. Later positions shift down after a removal by
    ''' index.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        'Description:   Remove an object from the collection either by its index number or
        '               its key value
        'Parameters:    vvntIndexOrKey
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        mcolEmployeeASPP.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        '********************************************************************************
        'Description:   Removes all clsEmployeeASPP objects
        'Parameters:    None
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        Dim intCount As Integer

        'remove all items in reverse order
        For intCount = mcolEmployeeASPP.Count To 1 Step -1
            ' Deleting from the highest index down keeps every index in range. An empty list skips
            ' the loop.
            mcolEmployeeASPP.Remove(intCount)
        Next intCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeASPP = New Collection()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolEmployeeASPP = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        ' Clearing at finalization happens at no fixed time. Call Clear when the list must be
        ' empty now.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
