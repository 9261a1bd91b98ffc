Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Keyed set of clsEmployeeASPP on a 1-based VB Collection whose keys ignore letter case.
''' </summary>
Public Class clsEmployeeASPPs
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeASPPs"

    'collection object representation of columns in the associated database table, tblEmployeeASPP
    'local variable to hold collection
    Private mcolEmployeeASPP As Collection

    ''' <summary>
    ''' Hands out the live inner Collection, so changes through it show in Item, Count and Remove.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeASPP
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeASPP
        'create a new object
        On Error GoTo ErrorHandler

        Dim objNewMember As clsEmployeeASPP
        objNewMember = New clsEmployeeASPP

        ' An empty or Nothing key adds the member unkeyed, reachable by position only.
        If Len(vstrKey) = 0 Then
            mcolEmployeeASPP.Add(objNewMember)
        Else
            ' A key already in use, in any letter case, raises an error and the member is not
            ' added.
            mcolEmployeeASPP.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err
            ' Only errors sourced from this assembly are relabelled; Number and Description are
            ' raised unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' A number is a 1-based position and a string is a key. An unknown key or bad position raises
    ''' an error.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey) As clsEmployeeASPP
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEmployeeASPP.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeASPP.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)
        mcolEmployeeASPP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim intLoop As Integer

        'clear the collection
        For intLoop = mcolEmployeeASPP.Count To 1 Step -1
            ' Runs backwards because each removal shifts the later items down one place.
            Call mcolEmployeeASPP.Remove(intLoop)
        Next intLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeASPP = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEmployeeASPP = Nothing
    End Sub

End Class
