Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
''' <summary>
''' A keyed collection of clsEmployeePayFrequencyLast with 1-based positions, created by COM clients
''' through the ProgID above.
''' </summary>
<ProgId("clsEmployeePayFrequencyLasts_NET.clsEmployeePayFrequencyLasts")> Public Class clsEmployeePayFrequencyLasts
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyLasts
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyLasts Object
    '---------------------------------------------------------------------------------------
    '

    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyLasts"

    'local variable to hold the collection
    Private mcolEmployeePayFrequencyLast As Collection

    ''' <summary>
    ''' Returns the inner collection by reference. Adding an entry of another type through it makes
    ''' Item fail with an invalid cast.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeePayFrequencyLast
        End Get
    End Property

    ''' <summary>
    ''' An empty or Nothing key adds an unkeyed entry. A key already present, compared ignoring
    ''' case, raises an error and the collection stays as it was.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePayFrequencyLast
        'create a new object
        On Error GoTo Add_Error

        Dim objNewMember As New clsEmployeePayFrequencyLast
        If Len(vstrKey) = 0 Then
            mcolEmployeePayFrequencyLast.Add(objNewMember)
        Else
            mcolEmployeePayFrequencyLast.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

Add_Error:

        With Err
            ' Only errors whose source equals the application title, ignoring case, are
            ' relabelled. Every error is raised again with its number and description.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsEmployeePayFrequencyLasts.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' A whole number selects a 1-based position and a string selects by key. A missing entry
    ''' raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePayFrequencyLast
        Get
            Item = mcolEmployeePayFrequencyLast.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeePayFrequencyLast.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)

        mcolEmployeePayFrequencyLast.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim iLoop As Integer

        ' Removes from the highest position first so that the lower ones stay put: a Count of 3
        ' removes 3, then 2, then 1.
        For iLoop = mcolEmployeePayFrequencyLast.Count To 1 Step -1
            mcolEmployeePayFrequencyLast.Remove(iLoop)
        Next iLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeePayFrequencyLast = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Me.Clear()

        'destroys collection when this class is terminated
        mcolEmployeePayFrequencyLast = Nothing
    End Sub

    ''' <summary>
    ''' This runs only when the garbage collector finalizes the object, at no set time.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
