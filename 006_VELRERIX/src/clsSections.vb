Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this collection by this ProgID, so the string must stay as it is.
''' </summary>
<ProgId("clsSections_NET.clsSections")>
Public Class clsSections

    '---------------------------------------------------------------
    'Class:        clsSections
    'Description:  Sections Class Collection (middle tier)
    '---------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsSections"

#End Region

#Region " Variables "
    Private mcolSection As Collection
#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns the new clsSection already stored. An empty key stores it under position only. A key
    ''' that matches an existing one, ignoring case, raises an error, and the section is not added.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsSection

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsSection (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsSection object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objSection As clsSection

        On Error GoTo ErrorTrap

        objSection = New clsSection
        If Len(vstrKey) = 0 Then
            mcolSection.Add(objSection)
        Else
            mcolSection.Add(objSection, vstrKey)
        End If
        Add = objSection

TidyAndExit:
        ' Clearing the local variable leaves the returned reference and the stored item intact.
        objSection = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' Relabels errors raised in this assembly with this method's name and keeps any
            ' outside source, then raises them again with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsSections.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSection

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsSection (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            ' Strings are looked up as keys, numbers as 1-based positions. A missing key or an
            ' out-of-range position raises an error.
            Item = mcolSection.Item(vvntIndexOrKey)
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
            Count = mcolSection.Count()
        End Get
    End Property

    ''' <summary>
    ''' Removing by position moves every later item down one. With five items, removing 2 makes the
    ''' old third item number 2.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '---------------------------------------------------------------
        'Method:       Remove
        'Type:         Sub
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  Remove an object from the collection based
        '               on its key or index
        '---------------------------------------------------------------

        mcolSection.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        ' Counts down so each index still exists when removed; an empty collection skips the loop.
        For intLp = mcolSection.Count To 1 Step -1
            mcolSection.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolSection = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolSection = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' Hands out the inner Collection itself, so Add or Remove done through it changes this object
    ''' too.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolSection
        End Get
    End Property

#End Region

End Class
