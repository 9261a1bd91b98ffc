' Keeps clsPrinterReport objects in a private VB Collection and offers typed Add, Item, Count,
' Remove and Clear members over it. Add creates a blank clsPrinterReport, stores it with or
' without a key and returns that very instance, so the caller sets its values after it is already
' in the collection. The constructor creates the collection that all members share, and each item
' can be found again by its 1-based position or its key. Errors in Add go back to the caller
' through its handler; Item and Remove pass collection errors on directly.
Imports System.Runtime.InteropServices

<ProgId("clsPrinterReports_NET.clsPrinterReports")> _
Public Class clsPrinterReports

' Class to emulate a collection of printer report objects

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPrinterReports"

    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the Printer Reports
    '------------------------------------------------------------------------------------------------------
    Private mcolPrinterReport As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Gives out the live collection rather than a copy, so changes through it affect every
            ' other member.
            CollectionObj = mcolPrinterReport
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add a Printer Report to the collection
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinterReport

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPrinterReport
        ' Create a new object
        objNewMember = New clsPrinterReport
        ' A blank key, the default, adds the report by position only; Len treats Nothing as length
        ' 0.
        If Len(vstrKey) = 0 Then
            mcolPrinterReport.Add(objNewMember)
        Else
            ' A key that is already present, compared without regard to case, fails here and is
            ' handled at ProcError.
            mcolPrinterReport.Add(objNewMember, vstrKey)
        End If

        ' The stored and returned objects are the same, so the local can be cleared next without
        ' losing the result.
        Add = objNewMember
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' The source is renamed only on an exact, case-sensitive match with the assembly name; any
        ' other source is left as it came.
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsPrinterReports.Add"
            End If
            ' Raises the error again with its number and description so Add never hides a failure.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinterReport
        Get
            ' Set parameter to the object passed
            Item = mcolPrinterReport.Item(vvntIndexOrKey)
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Count the Printer Reports in the collection
    '------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Count() As Integer
        Get
            ' Reflects all stored items, however they were added.
            Count = mcolPrinterReport.Count
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Remove from collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' A position or a key may be given; one that is not there raises an error to the caller.
        mcolPrinterReport.Remove(vvntIndexOrKey)
    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Clear the collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Clear()

        Dim lngCounter As Integer

        ' Removing from the top down means no removal shifts an item still to be removed; for 2
        ' items it removes 2 then 1. With no items the loop does not run.
        For lngCounter = mcolPrinterReport.Count To 1 Step -1
            mcolPrinterReport.Remove(lngCounter)
        Next lngCounter

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Class events
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        mcolPrinterReport = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Sets up the collection before any member can use it.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        ' Clears out the items before the collection field is dropped.
        Clear()
        mcolPrinterReport = Nothing

    End Sub
    '------------------------------------------------------------------------------------------------------

End Class
