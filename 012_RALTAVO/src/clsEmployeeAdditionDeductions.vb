Imports System.Runtime.InteropServices

''' <summary>
''' Keyed list of clsEmployeeAdditionDeduction objects built on a Visual Basic Collection. Indexes
''' start at 1, and string keys match without regard to case, so "A1" and "a1" clash.
''' </summary>
<ProgId("clsEmployeeAdditionDeductions_NET.clsEmployeeAdditionDeductions")> Public Class clsEmployeeAdditionDeductions
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeductions"

    Private mcolEmployeeAdditionDeduction                           As Collection

    ''' <summary>
    ''' Returns the live Collection, not a copy. Anything added through it bypasses Add, and Item
    ''' then raises InvalidCastException for any member that is not a clsEmployeeAdditionDeduction.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        '********************************************************************************
        'Description:   Allow other modules access to collection object
        'Parameters:    None
        'Return:        Collection - collection itself
        'Notes:         N/a
        '********************************************************************************
        Get
            CollectionObj = mcolEmployeeAdditionDeduction
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAdditionDeduction
        '********************************************************************************
        'Description:   Add a new object to the collection [optionally with a unique
        '               key value]
        'Parameters:    vstrKey
        'Return:        clsEmployeeAdditionDeduction
        'Notes:         N/a
        '********************************************************************************
        On Error GoTo ErrorTrap

        Const strPROCEDURE_NAME As String = "Add"

        Dim objNewMember As clsEmployeeAdditionDeduction

        objNewMember = New clsEmployeeAdditionDeduction

        ' Len returns 0 for both "" and Nothing, so either one adds the object without a key. The
        ' object can then be reached only by its index.
        If Len(vstrKey) = 0 Then
            Call mcolEmployeeAdditionDeduction.Add(objNewMember)
        Else
            ' If the key is already present, Collection.Add raises an error. The new object is not
            ' stored, and control jumps to ErrorTrap.
            Call mcolEmployeeAdditionDeduction.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember

        ' Clears only the local variable. The caller still holds the object through the return
        ' value, and the collection holds it as well.
        objNewMember = Nothing

        Exit Function

ErrorTrap:
        Dim objError As ErrObject

        objError = Err()

        ' Only errors whose Source is this assembly are relabelled
        ' "clsEmployeeAdditionDeductions.Add". Errors raised by other components keep their own
        ' Source.
        If objError.Source = My.Application.Info.AssemblyName Then
            objError.Source = mstr_MODULE_NAME & "." & strPROCEDURE_NAME
        End If

        ' Re-raises the error, so a failed Add always reaches the caller as an error and never
        ' returns Nothing.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' A number looks up by position from 1, and a string looks up by key. A missing index or key
    ''' raises an error rather than returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeAdditionDeduction
        '********************************************************************************
        'Description:   Return a reference to an object in the collection either by its
        '               index number or its key value
        'Parameters:    vvntIndexOrKey
        'Return:        clsEmployeeAdditionDeduction
        'Notes:         N/a
        '********************************************************************************
        Get
            Item = mcolEmployeeAdditionDeduction.Item(vvntIndexOrKey)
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
            Count = mcolEmployeeAdditionDeduction.Count
        End Get
    End Property

    ''' <summary>
    ''' Follows the same index-or-key rule as Item. Removing a missing index or key raises an error.
    ''' Removing by index shifts every later item down by one.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        'Description:   Remove an object from the collection either by its index number or
        '               its key value
        'Parameters:    vvntIndexOrKey
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        mcolEmployeeAdditionDeduction.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        '********************************************************************************
        'Description:   Removes all clsEmployeeAdditionDeduction objects
        'Parameters:    None
        'Return:        N/a
        'Notes:         N/a
        '********************************************************************************
        Dim intCount As Integer

        'remove all items in reverse order
        For intCount = mcolEmployeeAdditionDeduction.Count To 1 Step -1
            ' Removing from the end keeps the remaining indexes valid. Counting upward would shift
            ' items down until the index passed Count. On an empty collection the loop does not
            ' run.
            mcolEmployeeAdditionDeduction.Remove(intCount)
        Next intCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeAdditionDeduction = New Collection()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolEmployeeAdditionDeduction = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        ' Runs only when the garbage collector finalizes the object, at no fixed time. Callers
        ' that need an empty list at a set point must call Clear themselves.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
