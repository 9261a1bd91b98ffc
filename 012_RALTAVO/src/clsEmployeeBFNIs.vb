Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
''' <summary>
''' A keyed collection of clsEmployeeBFNI with 1-based positions. COM clients create it by the
''' ProgID above, so changing that string changes the name they must use.
''' </summary>
<ProgId("clsEmployeeBFNIs_NET.clsEmployeeBFNIs")> Public Class clsEmployeeBFNIs
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeeBFNIs
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeeBFNI Object
    '---------------------------------------------------------------------------------------
    '

    Private Const mstr_MODULE_NAME As String = "clsEmployeeBFNIs"

    'local variable to hold the collection
    Private mcolEmployeeBFNI As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeBFNI
        End Get
    End Property

    ''' <summary>
    ''' An empty or Nothing key adds an unkeyed entry, reachable only by position. Keys must be
    ''' unique ignoring case, so "A" then "a" raises an error and nothing is added.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeBFNI
        'create a new object
        On Error GoTo Add_Error
        Dim objNewMember As New clsEmployeeBFNI
        If Len(vstrKey) = 0 Then
            mcolEmployeeBFNI.Add(objNewMember)
        Else
            mcolEmployeeBFNI.Add(objNewMember, vstrKey)
        End If
        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

Add_Error:

        With Err
            ' Errors whose source matches the application title, in any case, are relabelled to
            ' this method. All errors are raised again with the same number and description.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsEmployeeBFNIs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' A whole number is a 1-based position and a string is a key. An unknown key or an
    ''' out-of-range position raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeBFNI
        Get
            Item = mcolEmployeeBFNI.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeeBFNI.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEmployeeBFNI.Remove(vvntIndexOrKey)
    End Sub


    Public Sub Clear()

        Dim iLoop As Integer

        ' Removing from the last position down keeps the lower positions valid: a Count of 3
        ' removes 3, then 2, then 1. An empty collection skips the loop.
        For iLoop = mcolEmployeeBFNI.Count To 1 Step -1
            mcolEmployeeBFNI.Remove(iLoop)
        Next iLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeBFNI = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Me.Clear()

        'destroys collection when this class is terminated
        mcolEmployeeBFNI = Nothing
    End Sub

    ''' <summary>
    ''' This runs only when the garbage collector finalizes the object, at no set time.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
