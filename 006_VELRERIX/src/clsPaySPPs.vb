Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Collection of clsPaySPP. Indices run from 1, and keys match ignoring case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySPPs_NET.clsPaySPPs")> _
Public Class clsPaySPPs

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySPPs"

    Private mcolPaySPP As Collection

    ' standard class methods
'@Description("Value: Returns a reference to the internal collection")
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, not a copy. Items added through it skip Add, and Item
            ' fails on any that is not a clsPaySPP.
            CollectionObj = mcolPaySPP
        End Get
    End Property

'@Description("Add: Creates a new clsPaySPP object and adds it to the internal collection")
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySPP
        On Error GoTo ErrHndl

        Dim objPaySPP As clsPaySPP

        objPaySPP = New clsPaySPP
        ' An empty key adds the item unkeyed, so it is reachable only by index. A key already
        ' present raises an error.
        If Len(vstrKey) = 0 Then
            mcolPaySPP.Add(objPaySPP)
        Else
            mcolPaySPP.Add(objPaySPP, vstrKey)
        End If

        Add = objPaySPP

TidyAndExit:
        objPaySPP = Nothing
        Exit Function

ErrHndl:
        With Err
            ' Relabels only a bare assembly-name source, then re-raises with the number and
            ' description unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsPaySPPs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

'@Description("Item: Allows a clsPaySPP object reference to be returned from the collection")
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySPP
        Get
            Item = mcolPaySPP.Item(vvntIndexOrKey)
        End Get
    End Property

'@Description("Count: Returns the number of objects held by the internal collection")
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPaySPP.Count()
        End Get
    End Property

'@Description("Remove: Attempts to remove the object referred to from the collection")
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPaySPP.Remove(vvntIndexOrKey)
    End Sub

'@Description("Clear: Remove all objects from the collection")
    Public Sub Clear()
        Dim lngLoop As Integer

        ' Runs from the end so removals never shift indices still to visit.
        For lngLoop = mcolPaySPP.Count() To 1 Step -1
            mcolPaySPP.Remove(lngLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolPaySPP = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPaySPP = Nothing
    End Sub

End Class
