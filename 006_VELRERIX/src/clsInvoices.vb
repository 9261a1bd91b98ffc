' Manages a VB Collection of clsInvoice objects with the same Add, Item, Count, Remove and Clear
' members as clsInvoiceDetails, exposed to COM under its own ProgId. The Collection is created in
' New. Each invoice returned by Add is already stored, so later property changes show in the
' Collection.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsInvoices_NET.clsInvoices")> _
  Public Class clsInvoices

  Private Const mstr_MODULE_NAME As String = "clsInvoices"

  '___________________________________________________________________________
  '
  '   Declare member variables.
  '___________________________________________________________________________
  '
  Private mcolInvoice As Collection

  '___________________________________________________________________________
  '
  '   Public property
  '   Get accessor.
  '___________________________________________________________________________
  '
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolInvoice
    End Get
  End Property

  '___________________________________________________________________________
  '
  '   Public function
  '___________________________________________________________________________
  '
  Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoice


    On Error GoTo ErrHandler

    ' As New builds a fresh clsInvoice on each call, so every Add returns a distinct object even
    ' when no key is given.
    Dim objNew As New clsInvoice


    If Len(vstrKey) = 0 Then
      mcolInvoice.Add(objNew)
    Else
      mcolInvoice.Add(objNew, vstrKey)
    End If

ExitProc:
    Add = objNew
    Exit Function

ErrHandler:
    With Err
      ' The case-insensitive title check decides whether Source is renamed to clsInvoices.Add;
      ' errors from other sources keep their own Source when re-raised.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsInvoices.Add"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With
    GoTo ExitProc

  End Function


  '------------------------------------------------------------------------------------------
  '   Returns the collection item matching the passed ID
  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoice
    Get

      ' Pass a 1-based position or a key string. CType fails if something other than a clsInvoice
      ' was put in through CollectionObj.
      Item = CType(mcolInvoice.Item(vvntIndexOrKey), clsInvoice)

    End Get
  End Property

  '---------------------------------------------------------------------------------------
  '   Returns the number of items in the collection
  '   ---------------------------------------------
  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolInvoice.Count
    End Get
  End Property
  '---------------------------------------------------------------------------------------
  '   Removes the collection item matching the passed ID
  '   --------------------------------------------------
  Sub Remove(ByVal vvntIndexOrKey As Object)
    ' Removing an invoice moves every higher position down by one, so a saved numeric index no
    ' longer points at the same invoice.
    mcolInvoice.Remove(vvntIndexOrKey)
  End Sub

  '---------------------------------------------------------------------------------------
  '   Empty the collection
  '   --------------------
  Sub Clear()

    Dim lngCounter As Integer

    '--- loop through each invoice in the collection clearing them as we go
    For lngCounter = mcolInvoice.Count To 1 Step -1
      mcolInvoice.Remove(lngCounter)
    Next lngCounter

  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Initialize event
  '   ----------------------
  Private Sub Class_Initialize_Renamed()

    mcolInvoice = New Collection

  End Sub
  Public Sub New()
    MyBase.New()
    ' Runs the initializer so the Collection exists before any member is called; without it, Add,
    ' Count and Clear would meet a null reference.
    Class_Initialize_Renamed()
  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Terminate event
  '   ---------------------
  Private Sub Class_Terminate_Renamed()

    Clear()

    mcolInvoice = Nothing

  End Sub

End Class
