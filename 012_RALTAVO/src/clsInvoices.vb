' Keeps a VB Collection of clsInvoice headers that the constructor creates. Add returns each new
' blank header after storing it, and Item, Count, Remove and Clear act on the same collection.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsInvoices_NET.clsInvoices")> Public Class clsInvoices

    '--- Start of code -------------------------------------------------------------------
	
    Const mstr_MODULE_NAME As String = "clsInvoices"
	
    '##ModelId=3D7837F400CB
    Private mcolInvoice As Collection
	
    Public ReadOnly Property CollectionObj As Collection
        Get
            CollectionObj = mcolInvoice
        End Get
    End Property
	
    '##ModelId=3D7837F10308
    Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoice
        On Error GoTo Add_Err
			
        Dim objclsInvoice As New clsInvoice
			
        If Len(vstrKey) = 0 Then
            mcolInvoice.Add(objclsInvoice)
        Else
            ' Keys are compared without regard to case, so adding "A1" after "a1" fails as a
            ' duplicate and the error goes back to the caller.
            mcolInvoice.Add(objclsInvoice, vstrKey)
        End If
			
        Add = objclsInvoice
        objclsInvoice = Nothing
			
        Exit Function
			
Add_Err: 
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function
	
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoice
        '##ModelId=3D7837F80326
        Get
            ' Item is the default property, so callers can write invoices(1) or invoices("key"),
            ' with indexes starting at 1.
            Item = mcolInvoice.Item(vvntIndexOrKey)
        End Get
    End Property
	
	Public ReadOnly Property Count As Integer
        Get
            Count = mcolInvoice.Count
        End Get
    End Property
	
    '##ModelId=3D7837F80352
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolInvoice.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intCounter As Integer
			
        For intCounter = mcolInvoice.Count To 1 Step -1
            ' With three items, removal runs at indexes 3, 2 and 1, so each call hits an index
            ' that still exists.
            mcolInvoice.Remove(intCounter)
        Next intCounter
			
    End Sub
	
    Private Sub Class_Initialize_Renamed()
        mcolInvoice = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolInvoice = Nothing
    End Sub
End Class
