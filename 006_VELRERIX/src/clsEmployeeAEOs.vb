Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Keyed set of clsEmployeeAEO on a 1-based VB Collection whose keys ignore letter case.
''' </summary>
<ProgId("clsEmployeeAEOs_NET.clsEmployeeAEOs")> _
Public Class clsEmployeeAEOs
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAEOs"
    'local variable to hold collection
    Private mcolEmployeeAEO As Collection

    ''' <summary>
    ''' Gives the live inner Collection, so changes through it show in Item, Count and Remove.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeAEO
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAEO
        'create a new object
        On Error GoTo ErrorHandler

        Dim objNewMember As clsEmployeeAEO
        objNewMember = New clsEmployeeAEO

        ' An empty or Nothing key stores the member unkeyed, reachable by position only.
        If Len(vstrKey) = 0 Then
            mcolEmployeeAEO.Add(objNewMember)
        Else
            ' A key already present, in any letter case, raises an error and nothing is added.
            mcolEmployeeAEO.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err
            ' Relabel only errors sourced from this assembly, then re-raise with the same Number
            ' and Description.
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' A number is a 1-based position and a string is a key. An unknown key or bad position raises
    ''' an error.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey) As clsEmployeeAEO
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEmployeeAEO.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeAEO.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)
        mcolEmployeeAEO.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim intLoop As Integer

        'clear the collection
        For intLoop = mcolEmployeeAEO.Count To 1 Step -1
            ' Removes from the end; each removal shifts later items down, so going upward would
            ' skip items.
            Call mcolEmployeeAEO.Remove(intLoop)
        Next intLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeAEO = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEmployeeAEO = Nothing
    End Sub

End Class
