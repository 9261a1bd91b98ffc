' Wraps a VB Collection of clsCompanyTwoWeek objects. Add creates an empty item, stores it
' (optionally under a string key) and returns it so the caller can fill in its properties. Item,
' Count and Remove pass straight to the collection. The collection is built in New, which every
' member depends on.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsCompanyTwoWeeks_NET.clsCompanyTwoWeeks")> Public Class clsCompanyTwoWeeks

Const mstr_MODULE_NAME As String = "clsCompanyTwoWeeks"

''' <summary>
''' Only New assigns this collection, and CollectionObj hands out this same instance, so its
''' contents can also be changed from outside.
''' </summary>
Private mcolCompanyTwoWeek As Collection

Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolCompanyTwoWeek
    End Get
End Property

Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyTwoWeek

    On Error GoTo ErrLabel

Dim objCompanyTwoWeek As clsCompanyTwoWeek

    objCompanyTwoWeek = New clsCompanyTwoWeek
    
    ' An empty key stores the item unkeyed; a duplicate key makes Collection.Add raise an error,
    ' which jumps to ErrLabel.
    If Len(vstrKey) = 0 Then
       Call mcolCompanyTwoWeek.Add(objCompanyTwoWeek)
    Else
        Call mcolCompanyTwoWeek.Add(objCompanyTwoWeek, vstrKey)
    End If
    
    Add = objCompanyTwoWeek
    objCompanyTwoWeek = Nothing
    
Exit Function

ErrLabel:

    With Err
        ' An error whose Source is this assembly's name is relabelled with this method's name,
        ' then re-raised with the same number and description.
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsCompanyTwoWeeks.Add"
        End If
        Call .Raise(Err.Number, .Source, Err.Description)
    End With

End Function

''' <summary>
''' Takes a 1-based position or a string key; a missing key or an out-of-range position raises an
''' error.
''' </summary>
Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyTwoWeek
    Get
        Item = mcolCompanyTwoWeek(vvntIndexOrKey)
    End Get
End Property

Public ReadOnly Property Count() As Integer
    Get
        Count = mcolCompanyTwoWeek.Count
    End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)

    mcolCompanyTwoWeek.Remove(vvntIndexOrKey)

End Sub

Public Sub Clear()

Dim lngCount As Integer

    ' Removing from the last position down keeps each remaining position valid, e.g. with 3 items
    ' it removes 3, then 2, then 1.
    For lngCount = mcolCompanyTwoWeek.Count To 1 Step -1
        mcolCompanyTwoWeek.Remove(lngCount)
    Next lngCount

End Sub

Private Sub Class_Initialize_Renamed()

    mcolCompanyTwoWeek = New Collection

End Sub

Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()

    Call Me.Clear()
    mcolCompanyTwoWeek = Nothing
    
End Sub

End Class
