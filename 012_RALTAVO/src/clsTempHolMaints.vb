' Keeps clsTempHolMaint rows in a VB Collection built by the constructor and shared by every
' member. Add creates an empty row, stores it under an optional string key and returns it for the
' caller to fill in. Item and Remove reach rows by key or 1-based position, and Count reports how
' many there are. Clear empties the collection, and the private terminate routine clears it and
' then releases it.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaints_NET.clsTempHolMaints")> _
Public Class clsTempHolMaints

    Private Const mstr_MODULE_NAME As String = "clsTempHolMaints"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTempHolMaint As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, not a copy, so anything a caller adds or removes
            ' through it is seen by Item and Count.
            CollectionObj = mcolTempHolMaint
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempHolMaint

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTempHolMaint
        objNewMember = New clsTempHolMaint

        ' A row added without a key can be reached only by position; reusing an existing key
        ' raises an error, which ErrorHandler passes back to the caller.
        If Len(vstrKey) = 0 Then
            mcolTempHolMaint.Add(objNewMember)
        Else
            mcolTempHolMaint.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' The source is relabelled as this class and method only when it equals this
            ' assembly's name, and the error is re-raised with its original number and
            ' description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempHolMaints.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempHolMaint
        Get
            ' A String argument is a key and a number is a 1-based position; an unknown key or a
            ' position outside 1 to Count raises an error.
            Item = mcolTempHolMaint.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempHolMaint.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Removing by position closes the gap: after removing 1 of 3, the former second and third
        ' rows become 1 and 2.
        mcolTempHolMaint.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Counts down from the last position so each index still exists when removed; an empty
        ' collection skips the loop.
        Dim lngNoOfElements As Integer = mcolTempHolMaint.Count

        Do Until lngNoOfElements <= 0
            mcolTempHolMaint.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTempHolMaint = New Collection
    End Sub
    ''' <summary>
    ''' Creates the collection here because every other member uses it without checking for Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolTempHolMaint = Nothing
    End Sub

End Class
