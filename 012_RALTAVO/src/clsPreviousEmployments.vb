' Keeps clsPreviousEmployment objects in a private VB Collection and wraps it in typed Add, Item,
' Count, Remove and Clear members. A caller gets a new record only from Add, which creates it
' blank, stores it by position or under a key, and returns the same instance to be filled in.
' Every member shares the collection field the constructor creates, so it must be built before any
' call. Positions run from 1 and close up after a removal, while keys stay fixed until the item is
' removed.
Imports System.Runtime.InteropServices

<ProgId("clsPreviousEmployments_NET.clsPreviousEmployments")> _
Public Class clsPreviousEmployments

' Class to emulate a collection of previous employment objects

    Private Const mstr_MODULE_NAME As String = "clsPreviousEmployments"
    
    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the previous employments
    '------------------------------------------------------------------------------------------------------
    Private mcolPreviousEmployment As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Exposes the same collection object the class uses, so anything done to it is seen by
            ' Count, Item and Clear.
            CollectionObj = mcolPreviousEmployment
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPreviousEmployment

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPreviousEmployment
        ' Create a new object
        objNewMember = New clsPreviousEmployment
        ' An empty key, the default, stores the record by position only; Len returns 0 for Nothing
        ' too.
        If Len(vstrKey) = 0 Then
            mcolPreviousEmployment.Add(objNewMember)
        Else
            ' Adding a key already in use, compared without regard to case, raises an error and
            ' control jumps to ProcError.
            mcolPreviousEmployment.Add(objNewMember, vstrKey)
        End If

        ' The caller receives the stored instance itself, so later property changes show when it
        ' is read back through Item.
        Add = objNewMember
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' Only an error whose source exactly equals the assembly name, case included, gets the
        ' "clsPreviousEmployments.Add" label.
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsPreviousEmployments.Add"
            End If
            ' Re-raises with the original number and description, so the caller still sees why Add
            ' failed.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function

    '------------------------------------------------------------------------------------------------------
    ' Item
    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPreviousEmployment
        Get
            ' Set parameter to the object passed
            Item = mcolPreviousEmployment.Item(vvntIndexOrKey)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    ' Count
    '------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Count() As Integer
        Get
            ' Counts every stored item, including any put in through CollectionObj.
            Count = mcolPreviousEmployment.Count
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    ' Remove
    '------------------------------------------------------------------------------------------------------
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Accepts a 1-based position or a key; a missing one raises an error to the caller, as
        ' there is no handler here.
        mcolPreviousEmployment.Remove(vvntIndexOrKey)
    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Clear
    '------------------------------------------------------------------------------------------------------
    Public Sub Clear()
        Dim lngCounter As Integer
        ' Going from the last item to the first keeps the lower positions fixed: with 3 items it
        ' removes 3, 2 and 1, whereas starting at 1 would fail at position 3 once only 2 items
        ' remained. An empty collection skips the loop.
        For lngCounter = mcolPreviousEmployment.Count To 1 Step -1
            mcolPreviousEmployment.Remove(lngCounter)
        Next lngCounter
    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Class events
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        mcolPreviousEmployment = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Builds the collection before any member can run against it.
        Class_Initialize_Renamed()
    End Sub
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Terminate_Renamed()
        ' Removes the items first, then releases the collection field.
        Clear()
        mcolPreviousEmployment = Nothing
    End Sub
    '------------------------------------------------------------------------------------------------------

End Class
