''' <summary>
''' A keyed collection of clsSourceEmpAddDed built on the VB Collection. Positions start at 1, and
''' keys are compared without regard to case.
''' </summary>
Friend Class clsSourceEmpAddDeds
    Private Const mstr_MODULE_NAME = "clsSourceEmpAddDeds"
    Private mcolSourceEmployeeAdditionDeduction As Collection
    ''' <summary>
    ''' Creates, stores and returns an empty member for the caller to fill in. With an empty key the
    ''' member is reachable by position only. A key already in use raises an error and nothing is
    ''' added.
    ''' </summary>
    Public Function Add(Optional vstrKey As String = "") As clsSourceEmpAddDed
        On Error GoTo ErrorTrap

        Dim objNewMember As clsSourceEmpAddDed
        objNewMember = New clsSourceEmpAddDed

        If Len(vstrKey) = 0 Then
            mcolSourceEmployeeAdditionDeduction.Add(objNewMember)
        Else
            mcolSourceEmployeeAdditionDeduction.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember
        ' Clears only the local variable. The reference returned to the caller stays valid.
        objNewMember = Nothing

        Exit Function

ErrorTrap:
        With Err
            ' The source is renamed to this method only for errors raised within this assembly.
            ' The error is then re-raised with its original number and description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsSourceEmpAddDeds.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Returns the inner collection itself, not a copy. Changes made through it show up in Count,
    ''' Item and Clear.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolSourceEmployeeAdditionDeduction
        End Get
    End Property
    '//****************************************************************************
    '/Item
    '
    '~Purpose     :   Returns a single item from the collection.
    '
    '~Parameters  :   vvntIndexOrKey As Variant - the index or key of the record to return.
    '
    '~Returns     :   clsSourceEmpAddDed
    '
    '~Notes       :   Default property of collection class.
    '
    '/Item
    '//****************************************************************************
    Default Public ReadOnly Property Item(vvntIndexOrKey As Object) As clsSourceEmpAddDed
        Get
            ' A string is taken as a key and a number as a 1-based position. An unknown key or a
            ' position out of range raises an error.
            Item = mcolSourceEmployeeAdditionDeduction.Item(vvntIndexOrKey)
        End Get
    End Property
    '//****************************************************************************
    '/Count
    '
    '~Purpose     :   Returns the number of items in the collection
    '
    '~Returns     :   Integer - the count of members in the collection.
    '
    '~Notes       :   This is a property of the collection object.
    '
    '/Count
    '//****************************************************************************
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolSourceEmployeeAdditionDeduction.Count
        End Get
    End Property
    '//****************************************************************************
    '/Remove
    '
    '~Purpose     :   Removes an item from the collection.
    '
    '~Parameters  :   vvntIndexOrKey As Variant - The index or key of the record to remove.
    '
    '~Notes       :   Method of the collections object.
    '
    '/Remove
    '//****************************************************************************
    Public Sub Remove(vvntIndexOrKey As Object)
        ' Items after the removed one each move down one position.
        mcolSourceEmployeeAdditionDeduction.Remove(vvntIndexOrKey)
    End Sub
    '//****************************************************************************
    '/Clear
    '
    '~Purpose     :   Empties this collection class.
    '
    '/Clear
    '//****************************************************************************
    Public Sub Clear()
        Dim intLoop As Integer

        ' Runs from the last item down because each removal renumbers the items after it. Counting
        ' up would skip items and run past the end.
        For intLoop = mcolSourceEmployeeAdditionDeduction.Count() To 1 Step -1
            mcolSourceEmployeeAdditionDeduction.Remove(intLoop)
        Next
    End Sub
    Private Sub Class_Initialize_Renamed()

        mcolSourceEmployeeAdditionDeduction = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
        Clear()

        mcolSourceEmployeeAdditionDeduction = Nothing
    End Sub
    ''' <summary>
    ''' The garbage collector chooses when this runs, so it cannot be relied on to empty the
    ''' collection at any known point.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
