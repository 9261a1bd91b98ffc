' Keeps clsTempBulkPayment rows in a VB Collection that the constructor builds and all members
' share. Add creates a blank row, stores it under an optional key and returns it for the caller to
' fill in. Item, Remove and Count work on the same collection by key or 1-based position. Clear
' empties it, and the private terminate routine clears it before releasing it.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempBulkPayments_NET.clsTempBulkPayments")> _
Public Class clsTempBulkPayments

    Private Const mstr_MODULE_NAME As String = "clsTempBulkPayments"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTempBulkPayment As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempBulkPayment
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBulkPayment

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTempBulkPayment
        objNewMember = New clsTempBulkPayment

        ' Without a key the row is stored unkeyed and found only by position; a key that is
        ' already used raises an error that is handled below.
        If Len(vstrKey) = 0 Then
            mcolTempBulkPayment.Add(objNewMember)
        Else
            mcolTempBulkPayment.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' Keeps any source other than this assembly's name, otherwise names this class and
            ' method, and re-raises the error with its original number and description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempBulkPayments.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBulkPayment
        Get
            ' Looks up a String as a key and a number as a 1-based position; a missing key or a
            ' position past Count raises an error.
            Item = mcolTempBulkPayment.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBulkPayment.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Removing by position moves later rows down one place, so a position read earlier can
        ' point at a different row afterwards.
        mcolTempBulkPayment.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Removes from the end backwards so each position still exists: with 3 rows it removes 3,
        ' 2, then 1.
        Dim lngNoOfElements As Integer = mcolTempBulkPayment.Count

        Do Until lngNoOfElements <= 0
            mcolTempBulkPayment.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTempBulkPayment = New Collection
    End Sub
    ''' <summary>
    ''' Builds the collection first, since every other member uses it without checking for Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolTempBulkPayment = Nothing
    End Sub

End Class
