' Keeps clsTempBatchInput records in a VB Collection created by the constructor and used by every
' other member. Add creates an empty record, stores it with or without a string key and returns it
' for the caller to populate. Item and Remove take either a key or a 1-based position, while Count
' and CollectionObj read the same collection. Clear empties it, and the private terminate routine
' only releases the reference.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempBatchInputs_NET.clsTempBatchInputs")> _
Public Class clsTempBatchInputs

    Private Const mstr_MODULE_NAME As String = "clsTempBatchInputs"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTempBatchInput As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempBatchInput
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBatchInput

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTempBatchInput
        objNewMember = New clsTempBatchInput

        ' With no key the record is reachable only by position; adding a key that is already
        ' present raises an error, which ErrorHandler passes on.
        If Len(vstrKey) = 0 Then
            mcolTempBatchInput.Add(objNewMember)
        Else
            mcolTempBatchInput.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' The source is replaced with the class and method name only when it equals this
            ' assembly's name; the original number and description are re-raised.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempBatchInputs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBatchInput
        Get
            Item = mcolTempBatchInput.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBatchInput.Count()
        End Get
    End Property

    ''' <summary>
    ''' Removing by position shifts later records down by one: after removing 2 of 4, the former
    ''' fourth record is reached as 3.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempBatchInput.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Counts down from the end so every index removed still exists; with 2 records it removes
        ' 2, then 1, and with none it does nothing.
        Dim lngNoOfElements As Integer = mcolTempBatchInput.Count

        Do Until lngNoOfElements <= 0
            mcolTempBatchInput.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTempBatchInput = New Collection
    End Sub
    ''' <summary>
    ''' The collection has to exist before any other member runs, since none of them checks it for
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        mcolTempBatchInput = Nothing
    End Sub

End Class
