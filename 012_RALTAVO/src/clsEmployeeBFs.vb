Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
''' <summary>
''' A keyed collection of clsEmployeeBF with 1-based positions, created by COM clients through the
''' ProgID above.
''' </summary>
<ProgId("clsEmployeeBFs_NET.clsEmployeeBFs")> Public Class clsEmployeeBFs
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeeBFs
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeeBF Object
    '---------------------------------------------------------------------------------------
    '

    Private Const mstr_MODULE_NAME As String = "clsEmployeeBFs"

    'local variable to hold the collection
    Private mcolEmployeeBF As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeBF
        End Get
    End Property

    ''' <summary>
    ''' An empty or Nothing key adds an unkeyed entry. A key already in use, compared ignoring case,
    ''' raises an error and leaves the collection unchanged.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeBF
        'create a new object
        On Error GoTo Add_Error
        Dim objNewMember As New clsEmployeeBF
        If Len(vstrKey) = 0 Then
            mcolEmployeeBF.Add(objNewMember)
        Else
            mcolEmployeeBF.Add(objNewMember, vstrKey)
        End If
        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

Add_Error:

        With Err
            ' Here the source is compared with the assembly name and the comparison is
            ' case-sensitive, unlike the other collections, which compare with the title ignoring
            ' case.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEmployeeBFs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Accepts a 1-based position or a string key. A missing entry raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeBF
        Get
            Item = mcolEmployeeBF.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeeBF.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEmployeeBF.Remove(vvntIndexOrKey)
    End Sub


    Public Sub Clear()

        Dim iLoop As Integer

        ' Counts down so that each removal leaves the lower positions unmoved. Nothing runs when
        ' Count is 0.
        For iLoop = mcolEmployeeBF.Count To 1 Step -1
            mcolEmployeeBF.Remove(iLoop)
        Next iLoop

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeBF = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Me.Clear()

        'destroys collection when this class is terminated
        mcolEmployeeBF = Nothing
    End Sub

    ''' <summary>
    ''' This runs at a time chosen by the garbage collector, so callers wanting an empty collection
    ''' call Clear.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
