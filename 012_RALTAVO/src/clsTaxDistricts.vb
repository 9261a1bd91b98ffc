' Keeps clsTaxDistrict objects in a VB Collection that the constructor creates and every other
' member shares. Add makes an empty clsTaxDistrict, stores it with or without a string key and
' returns it for the caller to fill in. Item, Remove and Count then reach members by key or by
' 1-based position. Clear empties the collection, and the private terminate routine clears it and
' then drops it.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTaxDistricts_NET.clsTaxDistricts")> _
Public Class clsTaxDistricts

    Private Const mstr_MODULE_NAME As String = "clsTaxDistricts"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTaxDistrict As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Hands out the internal collection itself rather than a copy, so changes made through
            ' it show up in Count and Item.
            CollectionObj = mcolTaxDistrict
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxDistrict

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTaxDistrict
        objNewMember = New clsTaxDistrict

        ' An empty key stores the member unkeyed, so it can be reached only by position; a key
        ' already in the collection raises an error that ErrorHandler passes on.
        If Len(vstrKey) = 0 Then
            mcolTaxDistrict.Add(objNewMember)
        Else
            mcolTaxDistrict.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' Only an error whose source is this assembly's name is relabelled with the class and
            ' method name; its number and description are re-raised unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTaxDistricts.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' A String argument is looked up as a key and a number as a position counted from 1; a missing
    ''' key or an out-of-range position raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxDistrict
        Get
            Item = mcolTaxDistrict.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTaxDistrict.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTaxDistrict.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Works from the last position down so each index still exists when it is removed: with 3
        ' members it removes 3, then 2, then 1. An empty collection skips the loop.
        Dim lngNoOfElements As Integer = mcolTaxDistrict.Count

        Do Until lngNoOfElements <= 0
            mcolTaxDistrict.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTaxDistrict = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolTaxDistrict = Nothing
    End Sub

End Class
