Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Collection of clsPaySAP. Indices run from 1, and keys match ignoring case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySAPs_NET.clsPaySAPs")> _
Public Class clsPaySAPs

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySAPs"

    Private mcolPaySAP As Collection

    ' standard class methods
'@Description("Value: Returns a reference to the internal collection")
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, not a copy. Items added through it skip Add, and Item
            ' fails on any entry that is not a clsPaySAP.
            CollectionObj = mcolPaySAP
        End Get
    End Property

'@Description("Add: Creates a new clsPaySAP object and adds it to the internal collection")
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySAP
        On Error GoTo ErrHndl

        Dim objPaySAP As clsPaySAP

        objPaySAP = New clsPaySAP
        ' An empty key adds the item unkeyed, so it is reachable only by index. A key already
        ' present raises an error.
        If Len(vstrKey) = 0 Then
            mcolPaySAP.Add(objPaySAP)
        Else
            mcolPaySAP.Add(objPaySAP, vstrKey)
        End If

        Add = objPaySAP

TidyAndExit:
        objPaySAP = Nothing
        Exit Function

ErrHndl:
        With Err
            ' Relabels only a bare assembly-name source, then re-raises with the number and
            ' description unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsPaySAPs.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

'@Description("Item: Allows a clsPaySAP object reference to be returned from the collection")
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySAP
        Get
            Item = mcolPaySAP.Item(vvntIndexOrKey)
        End Get
    End Property

'@Description("Count: Returns the number of objects held by the internal collection")
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPaySAP.Count()
        End Get
    End Property

'@Description("Remove: Attempts to remove the object referred to from the collection")
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPaySAP.Remove(vvntIndexOrKey)
    End Sub

'@Description("Clear: Remove all objects from the collection")
    Public Sub Clear()
        Dim lngLoop As Integer

        ' Runs from the end so removals never shift the indices still to visit.
        For lngLoop = mcolPaySAP.Count() To 1 Step -1
            mcolPaySAP.Remove(lngLoop)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolPaySAP = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPaySAP = Nothing
    End Sub

End Class
