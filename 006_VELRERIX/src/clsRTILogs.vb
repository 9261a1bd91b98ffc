Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this class through the ProgID given here, so changing the string breaks their
''' creation calls.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsRTILogs")>
Public Class clsRTILogs

    '---------------------------------------------------------------
    'Class:        clsRTILogs
    'Description:  RTI Log Class Collection (middle tier)
    '---------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsRTILogs"

#End Region

#Region " Variables "
    Private mcolRTILog As Collection
#End Region

#Region " Methods "

    ''' <summary>
    ''' Creates a fresh clsRTILog, stores it and returns it for the caller to fill in. Without a key
    ''' the item can be reached only by its 1-based position. Keys ignore case, and a key already
    ''' present raises an error and adds nothing.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsRTILog

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsRTILog (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsRTILog object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objRTILog As clsRTILog

        On Error GoTo ErrorTrap

        objRTILog = New clsRTILog
        If Len(vstrKey) = 0 Then
            mcolRTILog.Add(objRTILog)
        Else
            mcolRTILog.Add(objRTILog, vstrKey)
        End If
        Add = objRTILog

TidyAndExit:
        ' Only the local reference is dropped; the caller and the collection hold the same
        ' instance.
        objRTILog = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' An error raised inside this assembly is relabelled with this method's name; a source
            ' from any other component passes on unchanged. Number and description are kept.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsRTILogs.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' A String is taken as a key and a number as a 1-based position; one not present raises an
    ''' error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRTILog

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsRTILog (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            Item = mcolRTILog.Item(vvntIndexOrKey)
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
            Count = mcolRTILog.Count()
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

        mcolRTILog.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        ' Removes from the last position down, so each index is still valid when it is reached.
        ' Nothing runs when the collection is empty.
        For intLp = mcolRTILog.Count To 1 Step -1
            mcolRTILog.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolRTILog = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolRTILog = Nothing
    End Sub

    ''' <summary>
    ''' Runs whenever the garbage collector finalizes this object, not when the last reference goes
    ''' away.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' Returns the inner Collection itself, not a copy, so changes made through it show up in Item
    ''' and Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolRTILog
        End Get
    End Property

#End Region

End Class
