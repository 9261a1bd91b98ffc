Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
''' <summary>
''' A keyed collection of clsEmployeePayFrequencyCurr with 1-based positions. COM clients reach it
''' by the ProgID above.
''' </summary>
<ProgId("clsEmployeePayFrequencyCurrs_NET.clsEmployeePayFrequencyCurrs")> Public Class clsEmployeePayFrequencyCurrs
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyCurrs
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyCurr Object
    '---------------------------------------------------------------------------------------
    '

    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyCurrs"

    'local variable to hold the collection
    Private mcolEmployeePayFrequencyCurr As Collection

    ''' <summary>
    ''' Hands out the live inner collection, not a copy. Edits through it show up in Count, Item and
    ''' Clear.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeePayFrequencyCurr
        End Get
    End Property

    ''' <summary>
    ''' Without a key the entry is reachable only by position. Keys ignore case, and a repeated key
    ''' raises an error before anything is added.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePayFrequencyCurr
        'create a new object
        On Error GoTo Add_Error

        Dim objNewMember As New clsEmployeePayFrequencyCurr
        If Len(vstrKey) = 0 Then
            mcolEmployeePayFrequencyCurr.Add(objNewMember)
        Else
            mcolEmployeePayFrequencyCurr.Add(objNewMember, vstrKey)
        End If
        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

Add_Error:

        With Err
            ' Errors raised from this application's title get this method as their source. Errors
            ' from any other source keep theirs, and all are raised again.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsEmployeePayFrequencyCurrs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Takes a 1-based position or a string key. An unknown key or an out-of-range position raises
    ''' an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePayFrequencyCurr
        Get
            Item = mcolEmployeePayFrequencyCurr.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeePayFrequencyCurr.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)

        mcolEmployeePayFrequencyCurr.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim iLoop As Integer

        ' Working from Count down to 1 avoids the shift that removing position 1 would cause.
        ' Nothing is done on an empty collection.
        For iLoop = mcolEmployeePayFrequencyCurr.Count To 1 Step -1
            mcolEmployeePayFrequencyCurr.Remove(iLoop)
        Next iLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeePayFrequencyCurr = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Me.Clear()

        'destroys collection when this class is terminated
        mcolEmployeePayFrequencyCurr = Nothing
    End Sub

    ''' <summary>
    ''' This runs only when the garbage collector finalizes the object, so call Clear directly to
    ''' empty the collection at a known time.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
