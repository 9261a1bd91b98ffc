Option Explicit On
Public Class clsDirNICs

    '*****************************************************************
    'MODULE NAME:   clsNICs
    'PURPOSE:   Class module that defines the methods and properties used by the
    '           NIC collection.
    'METHODS:
    'PROPERTIES:    The NICCollection property returns the collection.
    'DEPENDENCIES:  None
    'CHANGE CONTROL
    'Reference  Date      Name    Reason
    '*****************************************************************
    '*****************************************************************

    Const mstr_MODULE_NAME As String = "clsDirNICs"

    Private mcolDirNIC As Collection

    ' The following values are the ClassID, InterfaceID and EventsID of the
    ' class. In VB6 these values could be written to the TypeLib of the server
    ' by VB6 but .NET does not have the facility to do this at this time.
    Public Const ClassId As String = "056c10d8-7c88-43e1-9d3a-ba6bcc9feb66"

    Public Const InterfaceId As String = "a061299f-7c54-43c1-a37e-0039ea362a9f"
    Public Const EventsId As String = "82876d66-e145-4dbe-a1b1-305b571136a2"

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDirNIC
        End Get
    End Property

    ''' <summary>
    ''' An empty key adds the record unkeyed, so it can then be reached only by position. A key
    ''' already in use makes Collection.Add fail, and that error is raised on to the caller.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsDirNIC
        Dim lobjDirNIC As clsDirNIC
        On Error GoTo PROC_ERR

        lobjDirNIC = New clsDirNIC

        If Len(vstrKey) = 0 Then
            mcolDirNIC.Add(lobjDirNIC)
        Else
            mcolDirNIC.Add(lobjDirNIC, vstrKey)
        End If
        Add = lobjDirNIC
        lobjDirNIC = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' An error raised inside this project carries the application title as its source. It
            ' is renamed so the caller can see which method failed.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsDirNICs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' Takes either a key or a 1-based position. An unknown key or an out-of-range position raises
    ''' an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDirNIC
        Get
            Item = mcolDirNIC.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolDirNIC.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolDirNIC.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim i As Integer

        ' Removes from the end because each removal shifts the later items down by one. An empty
        ' collection skips the loop.
        For i = mcolDirNIC.Count To 1 Step -1
            mcolDirNIC.Remove(i)
        Next i
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolDirNIC = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolDirNIC = Nothing
    End Sub

End Class
