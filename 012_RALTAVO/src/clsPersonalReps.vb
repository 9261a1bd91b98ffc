' Keeps clsPersonalRep objects in a private VB Collection and exposes typed Add, Item, Count,
' Remove and Clear over it. Add builds each new object, stores it under an optional key and
' returns it for the caller to fill in; the stored and returned objects are one instance. The
' constructor creates the collection, which every other member relies on.
Imports System.Runtime.InteropServices

<ProgId("clsPersonalReps_NET.clsPersonalReps")> _
Public Class clsPersonalReps

' Class to emulate a collection of personal rep objects

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPersonalReps"
     
    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the personal reps
    '------------------------------------------------------------------------------------------------------
    Private mcolPersonalRep As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Hands out the same collection instance, so changes made through it are seen by every
            ' other member.
            CollectionObj = mcolPersonalRep
        End Get
    End Property
     
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add a Personal Rep to the collection
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPersonalRep

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPersonalRep
        ' Create a new object
        objNewMember = New clsPersonalRep
        ' Without a key the object can only be found by its 1-based position, which moves down
        ' when an earlier item is removed.
        If Len(vstrKey) = 0 Then
            mcolPersonalRep.Add(objNewMember)
        Else
            ' A key already present, compared without regard to case, raises an error that goes to
            ' ProcError.
            mcolPersonalRep.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' This test is an exact match, so the source is renamed only when it equals the assembly
        ' name in the same case.
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsPersonalReps.Add"
            End If
            ' The error goes back to the caller with its number and description unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function

    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPersonalRep
        Get
            ' Set parameter to the object passed
            Item = mcolPersonalRep.Item(vvntIndexOrKey)
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    ' Count the members in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPersonalRep.Count
        End Get
    End Property

    ' Remove from collection
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Takes a position or a key; an unknown one raises an error directly to the caller.
        mcolPersonalRep.Remove(vvntIndexOrKey)
    End Sub

    ' Clear the collection
    Public Sub Clear()

        Dim lngCounter As Integer

        ' Counting down means each removal leaves the lower positions in place; with no items the
        ' loop does not run.
        For lngCounter = mcolPersonalRep.Count To 1 Step -1
            mcolPersonalRep.Remove(lngCounter)
        Next lngCounter

    End Sub

    ' Class events
    Private Sub Class_Initialize_Renamed()
        mcolPersonalRep = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' The collection is built before the new object can be used.
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()

        ' Removes every item before the collection reference is set to Nothing.
        Call Clear()
        mcolPersonalRep = Nothing

    End Sub
    
End Class
