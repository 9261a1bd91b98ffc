' Keeps clsPeriodWeek objects in a private VB Collection and offers typed Add, Item, Count, Remove
' and Clear members over it. Add creates each new object itself, stores it and returns that same
' instance, so properties the caller sets afterwards are what Item later hands back. Every member
' works on the one collection field, which the constructor must create before anything else is
' called. Positions are 1-based and close up when an earlier item is removed, so a key is the
' stable way to find an item again.
Imports System.Runtime.InteropServices

<ProgId("clsPeriodWeeks_NET.clsPeriodWeeks")> _
Public Class clsPeriodWeeks

' Class to emulate a collection of period week objects

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPeriodWeeks"

    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the object
    '------------------------------------------------------------------------------------------------------
    Private mcolPeriodWeek As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live inner collection, not a copy, so anything added or removed through
            ' it changes what Count, Item and Clear see.
            CollectionObj = mcolPeriodWeek
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add an object to the collection
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPeriodWeek

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPeriodWeek
        ' Create a new object
        objNewMember = New clsPeriodWeek
        ' An empty key, the default, stores the object without a key, so it can only be reached by
        ' position; Len gives 0 for Nothing too, so that takes the same path.
        If Len(vstrKey) = 0 Then
            mcolPeriodWeek.Add(objNewMember)
        Else
            ' VB Collection keys are compared without regard to case, so adding "A" after "a"
            ' raises a duplicate-key error, which is caught at ProcError.
            mcolPeriodWeek.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember
        ' Only the local variable is released; the returned object and the stored one are the same
        ' instance and stay alive.
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' Both sides are upper-cased, so the match ignores case; only errors whose source is the
        ' application title are renamed, and others keep their own source.
        If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
            .Source = "clsPeriodWeeks.Add"
            End If
            ' Passes the failure back to the caller with its original number and description, so
            ' an error in Add is never silently dropped.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPeriodWeek
        Get
            ' Set parameter to the object passed
            Item = mcolPeriodWeek.Item(vvntIndexOrKey)
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPeriodWeek.Count
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        ' Takes either a 1-based position or a key; an unknown key or out-of-range position raises
        ' an error straight to the caller, as there is no handler here.
        mcolPeriodWeek.Remove(vvntIndexOrKey)

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Public Sub Clear()

        Dim lngCounter As Integer

        ' Removing from the end keeps the remaining positions valid: with 3 items it removes 3, 2,
        ' then 1, while counting up would remove 1, leave 2 items and then fail at position 3. An
        ' empty collection skips the loop.
        For lngCounter = mcolPeriodWeek.Count To 1 Step -1
            mcolPeriodWeek.Remove(lngCounter)
        Next lngCounter

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Class Events
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        mcolPeriodWeek = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Creating the collection here means it exists before any member runs; without it each
        ' member would act on a Nothing field.
        Class_Initialize_Renamed()
    End Sub
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Terminate_Renamed()

        ' Empties the items first, then releases the collection reference itself.
        Call Clear()
        mcolPeriodWeek = Nothing

    End Sub

End Class
