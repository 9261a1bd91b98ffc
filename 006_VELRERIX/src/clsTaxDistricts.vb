Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this collection through this ProgID; changing it breaks their creation calls.
''' </summary>
<ProgId("clsTaxDistricts_NET.clsTaxDistricts")>
Public Class clsTaxDistricts

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxDistricts"

#End Region

#Region " Variables "

    Private mcolTaxDistrict As Collection

#End Region ' Variables

#Region " Methods "

    ''' <summary>
    ''' Creates and stores a clsTaxDistrict, then returns it. With an empty key only its 1-based
    ''' position finds it. A key already present, regardless of case, raises an error and adds
    ''' nothing.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxDistrict

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsTaxDistrict (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsTaxDistrict object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objTaxDistrict As clsTaxDistrict

        On Error GoTo ErrorTrap

        objTaxDistrict = New clsTaxDistrict
        If Len(vstrKey) = 0 Then
            mcolTaxDistrict.Add(objTaxDistrict)
        Else
            mcolTaxDistrict.Add(objTaxDistrict, vstrKey)
        End If
        Add = objTaxDistrict

TidyAndExit:
        ' Clearing the local variable does not touch the returned district or the one in the
        ' collection.
        objTaxDistrict = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' Replaces a source equal to this assembly's name with this method's name, keeps any
            ' other source, and raises again with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTaxDistricts.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#Region " Properties "

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxDistrict

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsTaxDistrict (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            ' String arguments are keys; numeric ones are positions starting at 1. Either one not
            ' found raises an error.
            Item = mcolTaxDistrict.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer

        '---------------------------------------------------------------
        'Method:       Count
        'Type:         Integer (function)
        'Arguments:    None
        'Description:  Return the number of items in the collection
        '---------------------------------------------------------------

        Get
            Count = mcolTaxDistrict.Count()
        End Get
    End Property

    ''' <summary>
    ''' This is the inner Collection, not a copy; changes through it show in Item and Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTaxDistrict
        End Get
    End Property

    ''' <summary>
    ''' Removal by position moves later items down one place, so stored positions go stale after any
    ''' removal.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '---------------------------------------------------------------
        'Method:       Remove
        'Type:         Sub
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  Remove an object from the collection based
        '               on its key or index
        '---------------------------------------------------------------

        mcolTaxDistrict.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        ' Counts down so each index is still valid when removed. An empty collection does nothing.
        For intLp = mcolTaxDistrict.Count To 1 Step -1
            mcolTaxDistrict.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolTaxDistrict = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolTaxDistrict = Nothing
    End Sub

    ''' <summary>
    ''' Runs on finalization by the garbage collector, at no fixed time after the last use.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region

End Class
