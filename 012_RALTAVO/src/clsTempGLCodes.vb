' Keeps clsTempGLCode lines in a VB Collection that the constructor creates and the other members
' share. Add creates an empty line, stores it under an optional string key and returns it for the
' caller to fill in. Item and Remove work by key or 1-based position, and Count gives the current
' size. Clear empties the collection, and the private terminate routine clears it and then
' releases it.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempGLCodes_NET.clsTempGLCodes")> _
Public Class clsTempGLCodes

    Private Const mstr_MODULE_NAME As String = "clsTempGLCodes"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mcolTempGLCode As Collection

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   common properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempGLCode
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   required methods - Add, Item, Count, Remove, and Clear
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempGLCode

        On Error GoTo ErrorHandler

        'create a new object
        Dim objNewMember As clsTempGLCode
        objNewMember = New clsTempGLCode

        ' An empty key leaves the line reachable only by position; a key that is already present
        ' raises an error from Collection.Add, which ErrorHandler re-raises.
        If Len(vstrKey) = 0 Then
            mcolTempGLCode.Add(objNewMember)
        Else
            mcolTempGLCode.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err()
            ' Puts this class and method in the error source only when the source is this
            ' assembly's name; the number and description pass through unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempGLCodes.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempGLCode
        Get
            ' A String selects by key and a number by position from 1; a missing key or an
            ' out-of-range position raises an error.
            Item = mcolTempGLCode.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            ' Reads the collection directly, so lines added or removed through CollectionObj are
            ' counted too.
            Count = mcolTempGLCode.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolTempGLCode.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        ' Removes from the highest position down so no index shifts while the loop runs: 2 lines
        ' are removed as 2, then 1.
        Dim lngNoOfElements As Integer = mcolTempGLCode.Count

        Do Until lngNoOfElements <= 0
            mcolTempGLCode.Remove(lngNoOfElements)
            lngNoOfElements = lngNoOfElements - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolTempGLCode = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Empties the collection and then drops it, after which Add, Item, Count, Remove and Clear all
    ''' fail on Nothing.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolTempGLCode = Nothing
    End Sub

End Class
