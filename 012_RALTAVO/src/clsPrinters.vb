' Keeps clsPrinter objects in a private VB Collection and exposes typed Add, Item, Count, Remove
' and Clear members over it. Add makes each blank clsPrinter, stores it by position or under an
' optional key and returns the stored instance, so values set later by the caller are what Item
' returns. All members share the one collection field created in the constructor. Positions start
' at 1 and close up when an item is removed; keys are fixed once given.
Imports System.Runtime.InteropServices

<ProgId("clsPrinters_NET.clsPrinters")> _
Public Class clsPrinters

' Class to emulate a collection of printer objects

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPrinters"

    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the Printers
    '------------------------------------------------------------------------------------------------------
    Private mcolPrinter As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the collection the class itself uses, so changes made through it show up in
            ' Count, Item and Clear.
            CollectionObj = mcolPrinter
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add a Printer to the collection
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinter

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPrinter
        ' Create a new object
        objNewMember = New clsPrinter
        ' The default empty key means the printer is reachable only by position; Len also returns
        ' 0 for Nothing.
        If Len(vstrKey) = 0 Then
            mcolPrinter.Add(objNewMember)
        Else
            ' A key that matches an existing one, ignoring case, raises an error that is caught at
            ' ProcError.
            mcolPrinter.Add(objNewMember, vstrKey)
        End If

        ' The caller gets the stored instance itself, so clearing the local next loses nothing.
        Add = objNewMember
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' The check is exact and case-sensitive against the assembly name; only then is the source
        ' replaced with "clsPrinters.Add".
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsPrinters.Add"
            End If
            ' Raises the same number and description again, so the failure reaches the caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinter
        Get
            ' Set parameter to the object passed
            Item = mcolPrinter.Item(vvntIndexOrKey)
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Count the Printers in the collection
    '------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Count() As Integer
        Get
            ' Counts every stored printer, including any added through CollectionObj.
            Count = mcolPrinter.Count
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Remove from collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Takes a 1-based position or a key; an unknown one raises an error to the caller with no
        ' handling here.
        mcolPrinter.Remove(vvntIndexOrKey)
    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Clear the collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Clear()

        Dim lngCounter As Integer

        ' Removing from the last position downward keeps earlier positions valid: 3 items are
        ' removed as 3, 2, 1, while removing 1 first would shift the rest and fail at position 3.
        ' On an empty collection the loop is skipped.
        For lngCounter = mcolPrinter.Count To 1 Step -1
            mcolPrinter.Remove(lngCounter)
        Next lngCounter

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Class events
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        mcolPrinter = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Creates the collection before any other member is used.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        ' Empties the collection and then releases the reference to it.
        Clear()
        mcolPrinter = Nothing

    End Sub
    '------------------------------------------------------------------------------------------------------

End Class
