' Keeps an ordered set of clsP38ACorrelationID objects in a VB Collection that the constructor
' creates and this class wraps. Add builds each element itself, stores it under an optional string
' key and returns it for the caller to fill in. Item and Remove then reach elements by 1-based
' position or by that key, Count reports the size and Clear empties the set.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP38ACorrelationIDs_NET.clsP38ACorrelationIDs")> Public Class clsP38ACorrelationIDs

    Private Const mstr_MODULE_NAME As String = "clsP38ACorrelationIDs"

    Private mcolP38ACorrelationID As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP38ACorrelationID
        End Get
    End Property

    ''' <summary>
    ''' An empty key stores the element unkeyed, so it can later be found only by position; a key
    ''' already present makes Collection.Add fail, and the handler below raises that error again to
    ''' the caller.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsP38ACorrelationID
        On Error GoTo Add_Err

        Dim objP38ACorrelationID As clsP38ACorrelationID

        objP38ACorrelationID = New clsP38ACorrelationID

        If Len(vstrKey) = 0 Then
            mcolP38ACorrelationID.Add(objP38ACorrelationID)
        Else
            mcolP38ACorrelationID.Add(objP38ACorrelationID, vstrKey)
        End If

        Add = objP38ACorrelationID
        objP38ACorrelationID = Nothing

        Exit Function

Add_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP38ACorrelationID
        Get
            Item = mcolP38ACorrelationID.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP38ACorrelationID.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolP38ACorrelationID.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCounter As Integer

        ' Removing from the last position down keeps the indexes still to be visited valid; with
        ' three items the loop removes 3, then 2, then 1.
        For lngCounter = mcolP38ACorrelationID.Count To 1 Step -1
            mcolP38ACorrelationID.Remove(lngCounter)
        Next lngCounter

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolP38ACorrelationID = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolP38ACorrelationID = Nothing
    End Sub

End Class
