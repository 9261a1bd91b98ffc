Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
''' <summary>
''' A keyed collection of clsEmployeePayFrequencyBF with 1-based positions. COM clients create it by
''' the ProgID above.
''' </summary>
<ProgId("clsEmployeePayFrequencyBFs_NET.clsEmployeePayFrequencyBFs")> Public Class clsEmployeePayFrequencyBFs
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyBFs
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyBF Object
    '---------------------------------------------------------------------------------------
    '

    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyBFs"

    'local variable to hold the collection
    Private mcolEmployeePayFrequencyBF As Collection

    ''' <summary>
    ''' Returns the inner collection itself, so changes made through it change this object. An entry
    ''' of another type added that way makes Item fail with an invalid cast.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeePayFrequencyBF
        End Get
    End Property

    ''' <summary>
    ''' An empty or Nothing key leaves the entry unkeyed. A duplicate key, compared ignoring case,
    ''' raises an error and adds nothing.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePayFrequencyBF
        'create a new object
        On Error GoTo Add_Error

        Dim objNewMember As New clsEmployeePayFrequencyBF
        If Len(vstrKey) = 0 Then
            mcolEmployeePayFrequencyBF.Add(objNewMember)
        Else
            mcolEmployeePayFrequencyBF.Add(objNewMember, vstrKey)
        End If
        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

Add_Error:

        With Err
            ' The source is relabelled only when it matches the application title, ignoring case.
            ' The number and description pass through unchanged.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsEmployeePayFrequencyBFs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' A whole number is a 1-based position and a string is a key. A missing entry raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePayFrequencyBF
        Get
            Item = mcolEmployeePayFrequencyBF.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeePayFrequencyBF.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)

        mcolEmployeePayFrequencyBF.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim iLoop As Integer

        ' Removing from the end keeps the remaining positions valid: a Count of 2 removes 2, then
        ' 1.
        For iLoop = mcolEmployeePayFrequencyBF.Count To 1 Step -1
            mcolEmployeePayFrequencyBF.Remove(iLoop)
        Next iLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeePayFrequencyBF = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Me.Clear()

        'destroys collection when this class is terminated
        mcolEmployeePayFrequencyBF = Nothing
    End Sub

    ''' <summary>
    ''' This runs only at finalization, whose timing is up to the garbage collector.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
