Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsErrorLog objects. Positions are 1-based, keys are unique, and
''' CollectionObj exposes the live collection rather than a copy.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsErrorLogs_NET.clsErrorLogs")> Public Class clsErrorLogs

    'local variable(s) to hold property value(s)
    Private mcolErrorLog As Collection

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsErrorLogs"

    Public ReadOnly Property CollectionObj() As Collection
        Get
            'used when referencing the entire collection from
            'other parts of this or outside this app
            CollectionObj = mcolErrorLog
        End Get
    End Property

    ''' <summary>
    ''' An empty key adds the entry unkeyed. A key that is already present raises an error and the
    ''' new entry is discarded.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsErrorLog

        On Error GoTo ErrorHandler

        'declare object variable to add
        Dim objNewMember As New clsErrorLog

        'add the object to the collection
        If Len(vstrKey) = 0 Then
            mcolErrorLog.Add(objNewMember)
        Else
            mcolErrorLog.Add(objNewMember, vstrKey)
        End If

        'return the new object using the function name
        Add = objNewMember

        'clean up
        objNewMember = Nothing

        Exit Function

ErrorHandler:
        With Err
            ' Unlike the other collections here, Source is compared with the application title
            ' instead of the assembly name, and the match ignores case. Only a source equal to the
            ' title is renamed.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsErrorLog
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the index or key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
            Item = DirectCast(mcolErrorLog.Item(vvntIndexOrKey), clsErrorLog)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print clsAddresss.Count
            Count = mcolErrorLog.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the index or the key, which is why
        'it is declared as a Variant
        'Syntax: clsAddresss.Remove(xyz)
        mcolErrorLog.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        'remove all items from the collection

        Dim lngCount As Integer

        ' Removal runs from Count down to 1 so the index being removed is always in range. With no
        ' entries the loop does nothing.
        For lngCount = mcolErrorLog.Count To 1 Step -1
            mcolErrorLog.Remove(lngCount)
        Next lngCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolErrorLog = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Clear()
        mcolErrorLog = Nothing

    End Sub

End Class
