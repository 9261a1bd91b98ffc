Imports System.Runtime.InteropServices

''' <summary>
''' Keyed list of clsEmployeeAEO objects built on a Visual Basic Collection. Positions start at 1,
''' and keys are unique regardless of case.
''' </summary>
<ProgId("clsEmployeeAEOs_NET.clsEmployeeAEOs")> Public Class clsEmployeeAEOs
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAEOs"

    Private mcolEmployeeAEO                           As Collection

    ''' <summary>
    ''' Exposes the underlying Collection itself. Members added this way skip Add, and any that are
    ''' not clsEmployeeAEO make Item raise InvalidCastException.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        '********************************************************************************
        'Description:   Allow other modules access to collection object
        'Parameters:    None
        'Return:        Collection - collection itself
        'Notes:         N/a
        '********************************************************************************
        Get
            CollectionObj = mcolEmployeeAEO
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAEO
        '********************************************************************************
        'Description:   Add a new object to the collection [optionally with a unique
        '               key value]
        'Parameters:    vstrKey
        'Return:        clsEmployeeAEO
        'Notes:         N/a
        '********************************************************************************
        On Error GoTo ErrorTrap

        Const strPROCEDURE_NAME As String = "Add"

        Dim objNewMember As clsEmployeeAEO

        objNewMember = New clsEmployeeAEO

        ' An empty or Nothing key adds the order unkeyed. It can then be found only by its
        ' position.
        If Len(vstrKey) = 0 Then
            Call mcolEmployeeAEO.Add(objNewMember)
        Else
            ' A duplicate key, compared without regard to case, makes Collection.Add raise an
            ' error. The order is then not added.
            Call mcolEmployeeAEO.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember

        objNewMember = Nothing

        Exit Function

ErrorTrap:
        Dim objError As ErrObject

        objError = Err()

        ' Relabels the error Source as "clsEmployeeAEOs.Add" only when the error came from this
        ' assembly.
        If objError.Source = My.Application.Info.AssemblyName Then
            objError.Source = mstr_MODULE_NAME & "." & strPROCEDURE_NAME
        End If

        ' Passes the error on to the caller with its original number and description.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' A numeric argument is taken as a 1-based position, and a string as a key. An unknown
    ''' position or key raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeAEO
        '********************************************************************************
        'Description:   Return a reference to an object in the collection either by its
        '               index number or its key value
        'Parameters:    vvntIndexOrKey
        'Return:        clsEmployeeAEO
        'Notes:         N/a
        '********************************************************************************
        Get
            Item = mcolEmployeeAEO.Item(vvntIndexOrKey)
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
            Count = mcolEmployeeAEO.Count
        End Get
    End Property

    ''' <summary>
    ''' An unknown index or key raises an error. Removing by position moves later items down one
    ''' place.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        'Description:   Remove an object from the collection either by its index number or
        '               its key value
        'Parameters:    vvntIndexOrKey
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        mcolEmployeeAEO.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        '********************************************************************************
        'Description:   Removes all clsEmployeeAEO objects
        'Parameters:    None
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        Dim intCount As Integer

        'remove all items in reverse order
        For intCount = mcolEmployeeAEO.Count To 1 Step -1
            ' Working from Count down to 1 means each index still exists when it is removed.
            mcolEmployeeAEO.Remove(intCount)
        Next intCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeAEO = New Collection()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolEmployeeAEO = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        ' Emptying the list here depends on finalization timing. Call Clear directly when the list
        ' must be emptied at a known point.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
