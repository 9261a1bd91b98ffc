' Keeps clsTempBulkEmpAddDed rows in a VB Collection that the constructor creates and every member
' shares. Add creates an empty row, files it under an optional string key and returns it so the
' caller can fill in its fields. Item and Remove accept a key or a 1-based position, and Count
' reports the current size. Clear removes every row, and the private terminate routine clears the
' collection and then drops it.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempBulkEmpAddDeds_NET.clsTempBulkEmpAddDeds")> _
Public Class clsTempBulkEmpAddDeds

    Private Const mstr_MODULE_NAME As String = "clsTempBulkEmpAddDeds"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTempBulkEmpAddDed As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the collection object itself, so a caller iterating or changing it works on
            ' the same members that Item and Count see.
            CollectionObj = mcolTempBulkEmpAddDed
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempBulkEmpAddDed

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTempBulkEmpAddDed
        objNewMember = New clsTempBulkEmpAddDed

        ' With no key the row gets none and can be found only by position; a key already in the
        ' collection makes Collection.Add raise an error, which is re-raised from ErrorHandler.
        If Len(vstrKey) = 0 Then
            mcolTempBulkEmpAddDed.Add(objNewMember)
        Else
            mcolTempBulkEmpAddDed.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' Relabels the error source as this class and method only if the source is this
            ' assembly's name, then re-raises with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempBulkEmpAddDeds.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempBulkEmpAddDed
        Get
            ' A String is treated as a key and a number as a position counted from 1; an unknown
            ' key or a position outside 1 to Count raises an error.
            Item = mcolTempBulkEmpAddDed.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempBulkEmpAddDed.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempBulkEmpAddDed.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Removes from the highest position downwards so indexes never shift under the loop: 4
        ' members are removed as 4, 3, 2, 1.
        Dim lngNoOfElements As Integer = mcolTempBulkEmpAddDed.Count

        Do Until lngNoOfElements <= 0
            mcolTempBulkEmpAddDed.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTempBulkEmpAddDed = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Clears and then releases the collection; after it runs, every member that touches the
    ''' collection fails on Nothing.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolTempBulkEmpAddDed = Nothing
    End Sub

End Class
