Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this collection through this ProgID, so it must not change.
''' </summary>
<ProgId("clsSubmissions_NET.clsSubmissions")>
Public Class clsSubmissions


    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsSubmissions"

#End Region

#Region " Variables "

    Private mcolSubmission As Collection

#End Region ' Variables

#Region " Methods "

    ''' <summary>
    ''' Stores a new clsSubmission and returns it. With an empty key only its 1-based position finds
    ''' it again. A key matching an existing one regardless of case raises an error, and nothing is
    ''' stored.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsSubmission

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsSubmission (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsSubmission object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objSubmission As clsSubmission

        On Error GoTo ErrorTrap

        objSubmission = New clsSubmission
        If Len(vstrKey) = 0 Then
            mcolSubmission.Add(objSubmission)
        Else
            mcolSubmission.Add(objSubmission, vstrKey)
        End If
        Add = objSubmission

TidyAndExit:
        ' Drops the local reference only; the returned object and the stored one are the same.
        objSubmission = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' Only errors whose source is this assembly get this method's name; others keep their
            ' source. Number and description pass through unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsSubmissions.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#Region " Properties "

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSubmission

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsSubmission (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            ' A String argument is used as a key and a number as a position from 1. Either one not
            ' found raises an error.
            Item = mcolSubmission.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer

        '---------------------------------------------------------------
        'Method:       Count
        'Type:         Integer (function)
        'Arguments:    None
        'Description:  Return the number of items in the collection
        '---------------------------------------------------------------

        Get
            Count = mcolSubmission.Count()
        End Get
    End Property

    ''' <summary>
    ''' This is the inner Collection itself, not a copy; edits through it affect Item and Count
    ''' here.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolSubmission
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '---------------------------------------------------------------
        'Method:       Remove
        'Type:         Sub
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  Remove an object from the collection based
        '               on its key or index
        '---------------------------------------------------------------

        mcolSubmission.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        ' Works from the end so removal never shifts an index still to be visited. The loop does
        ' not run when Count is 0.
        For intLp = mcolSubmission.Count To 1 Step -1
            mcolSubmission.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolSubmission = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolSubmission = Nothing
    End Sub

    ''' <summary>
    ''' Called by the garbage collector at a time it chooses, not when the object goes out of use.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region ' Properties

End Class
