' Wraps a VB Collection of clsCompanyWeek objects. Add makes an empty item, stores it with or
' without a key and returns it for the caller to populate. The other members pass straight to the
' collection that New creates.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsCompanyWeeks_NET.clsCompanyWeeks")> Public Class clsCompanyWeeks

Const mstr_MODULE_NAME As String = "clsCompanyWeeks"
''' <summary>
''' Only New assigns this collection, and CollectionObj returns this same instance, so outside code
''' can alter it.
''' </summary>
Private mcolCompanyWeek As Collection

Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolCompanyWeek
    End Get
End Property

Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyWeek

    On Error GoTo ErrLabel

Dim objCompanyWeek As clsCompanyWeek

    objCompanyWeek = New clsCompanyWeek
    
    ' An empty key stores the item unkeyed; a duplicate key makes Collection.Add raise an error,
    ' which is handled at ErrLabel.
    If Len(vstrKey) = 0 Then
       Call mcolCompanyWeek.Add(objCompanyWeek)
    Else
        Call mcolCompanyWeek.Add(objCompanyWeek, vstrKey)
    End If
    
    Add = objCompanyWeek
    objCompanyWeek = Nothing
    
Exit Function

ErrLabel:

    With Err
        ' Unlike the other wrappers, this compares Source with the application title and ignores
        ' case, so "App" and "APP" both match.
        If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsCompanyWeeks.Add"
        End If
        ' The error is re-raised with its original number and description.
        Call .Raise(Err.Number, .Source, Err.Description)
    End With

End Function

Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyWeek
    Get
        Item = mcolCompanyWeek(vvntIndexOrKey)
    End Get
End Property

Public ReadOnly Property Count() As Integer
    Get
        Count = mcolCompanyWeek.Count
    End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)

    mcolCompanyWeek.Remove(vvntIndexOrKey)

End Sub

Public Sub Clear()

Dim lngCount As Integer

    ' Removing from the last position down keeps positions valid; a forward loop would skip items
    ' as later ones shift down.
    For lngCount = mcolCompanyWeek.Count To 1 Step -1
        mcolCompanyWeek.Remove(lngCount)
    Next lngCount

End Sub

Private Sub Class_Initialize_Renamed()

    mcolCompanyWeek = New Collection

End Sub

Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()

    Call Me.Clear()
    mcolCompanyWeek = Nothing
    
End Sub

End Class
