' Keeps clsInvoiceDetail objects in a VB Collection, which the constructor builds so every other
' member can use it at once. Add creates the detail itself, stores it, then returns it for the
' caller to fill. Item and Remove pass their argument straight to the Collection. The Collection
' is 1-based for numbers, treats strings as keys, and raises an error for a missing key or an
' out-of-range index.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsInvoiceDetails_NET.clsInvoiceDetails")> _
  Public Class clsInvoiceDetails

  Private Const mstr_MODULE_NAME As String = "clsInvoiceDetails"

  '___________________________________________________________________________
  '
  '   Declare member variables.
  '___________________________________________________________________________
  '
  Private mcolInvoiceDetails As Collection

  '___________________________________________________________________________
  '
  '   Public property
  '   Get accessor.
  '___________________________________________________________________________
  '
  Public ReadOnly Property CollectionObj() As Collection
    Get
      ' Returns the live Collection itself. Changes made through it show up in Count and Item, and
      ' are not limited to clsInvoiceDetail objects.
      CollectionObj = mcolInvoiceDetails
    End Get
  End Property

  '___________________________________________________________________________
  '
  '   Public function
  '___________________________________________________________________________
  '
  Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoiceDetail


    On Error GoTo ErrHandler

    Dim objNew As New clsInvoiceDetail


    ' An empty key adds the item by position only. A key already in use makes Collection.Add raise
    ' an error, which jumps to ErrHandler.
    If Len(vstrKey) = 0 Then
      mcolInvoiceDetails.Add(objNew)
    Else
      mcolInvoiceDetails.Add(objNew, vstrKey)
    End If

ExitProc:
    Add = objNew
    Exit Function

ErrHandler:
    With Err
      ' Only errors whose Source equals the application title, ignoring case, are relabelled with
      ' this method's name. Raise then throws the same number and description to the caller, so
      ' the GoTo below it is not reached.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsInvoiceDetails.Add"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With
    GoTo ExitProc

  End Function


  '------------------------------------------------------------------------------------------
  '   Returns the collection item matching the passed ID
  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoiceDetail
    Get

      Item = CType(mcolInvoiceDetails.Item(vvntIndexOrKey), clsInvoiceDetail)

    End Get
  End Property

  '---------------------------------------------------------------------------------------
  '   Returns the number of items in the collection
  '   ---------------------------------------------
  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolInvoiceDetails.Count
    End Get
  End Property
  '---------------------------------------------------------------------------------------
  '   Removes the collection item matching the passed ID
  '   --------------------------------------------------
  Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolInvoiceDetails.Remove(vvntIndexOrKey)
  End Sub

  '---------------------------------------------------------------------------------------
  '   Empty the collection
  '   --------------------
  Sub Clear()

    Dim lngCounter As Integer

    '--- loop through each invoice detail in the collection clearing them as we go
    For lngCounter = mcolInvoiceDetails.Count To 1 Step -1
      ' Works from the last index down so each removal leaves the lower indexes in place. Counting
      ' up would shift the remaining items down and soon ask for an index past the end.
      mcolInvoiceDetails.Remove(lngCounter)
    Next lngCounter

  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Initialize event
  '   ----------------------
  Private Sub Class_Initialize_Renamed()

    mcolInvoiceDetails = New Collection

  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Terminate event
  '   ---------------------
  Private Sub Class_Terminate_Renamed()

    Clear()

    mcolInvoiceDetails = Nothing

  End Sub

End Class
