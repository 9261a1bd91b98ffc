Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Keyed set of clsEmployeeAdditionDeduction built on the VB Collection. That collection is 1-based
''' and matches keys without regard to letter case.
''' </summary>
<ProgId("clsEmployeeAdditionDeductions_NET.clsEmployeeAdditionDeductions")> _
Public Class clsEmployeeAdditionDeductions
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeductions"
    'local variable to hold collection
    Private mcolEmployeeAdditionDeduction As Collection

    ''' <summary>
    ''' Returns the live inner Collection, so changes made through it show in Item, Count and
    ''' Remove.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeAdditionDeduction
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAdditionDeduction
        'create a new object
        On Error GoTo ErrorHandler

        Dim objNewMember As clsEmployeeAdditionDeduction
        objNewMember = New clsEmployeeAdditionDeduction

        ' An empty or Nothing key adds the member without a key; it can then be reached only by
        ' position.
        If Len(vstrKey) = 0 Then
            mcolEmployeeAdditionDeduction.Add(objNewMember)
        Else
            ' A key already in use, in any letter case, raises an error and the member is not
            ' added.
            mcolEmployeeAdditionDeduction.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        ' Only the local reference is cleared; the collection and the return value still hold the
        ' member.
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err
            ' Only errors sourced from this assembly are relabelled with this method. Number and
            ' Description pass on unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' A number is a 1-based position and a string is a key. A missing key or a position out of
    ''' range raises an error.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey) As clsEmployeeAdditionDeduction
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEmployeeAdditionDeduction.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeAdditionDeduction.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)
        mcolEmployeeAdditionDeduction.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim intLoop As Integer

        'clear the collection
        For intLoop = mcolEmployeeAdditionDeduction.Count To 1 Step -1
            ' Runs from the end because each removal shifts later items down one place. Counting
            ' upward from 1 would skip items and pass Count.
            Call mcolEmployeeAdditionDeduction.Remove(intLoop)
        Next intLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeAdditionDeduction = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEmployeeAdditionDeduction = Nothing
    End Sub

End Class
