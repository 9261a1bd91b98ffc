' Wraps a VB Collection of clsInvoiceDetail lines that the constructor builds. Add inserts a new
' blank line, optionally under a key, and returns it for filling, while Item, Count, Remove and
' Clear work directly on the same collection, which CollectionObj also exposes.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsInvoiceDetails_NET.clsInvoiceDetails")> Public Class clsInvoiceDetails

    Const mstr_MODULE_NAME As String = "clsInvoiceDetails"
	
    Private mcolInvoiceDetails As Collection
	
    Public ReadOnly Property CollectionObj As Collection
        Get
            ' Returns the internal Collection itself, so items a caller adds or removes through it
            ' are seen by Count and Item here.
            CollectionObj = mcolInvoiceDetails
        End Get
    End Property
	
    '##ModelId=3D7837D0005D
    Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoiceDetail
        On Error GoTo Add_Err
        Dim objclsInvoiceDetail As New clsInvoiceDetail
			
        If Len(vstrKey) = 0 Then
            mcolInvoiceDetails.Add(objclsInvoiceDetail)
        Else
            mcolInvoiceDetails.Add(objclsInvoiceDetail, vstrKey)
        End If
			
        Add = objclsInvoiceDetail
        objclsInvoiceDetail = Nothing
			
        Exit Function
			
Add_Err: 
        With Err
            ' This compares Source with the application title, ignoring case, before replacing it
            ' with the module and method name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function
	
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoiceDetail
        '##ModelId=3D7837D10186
        Get
            ' A missing key or an out-of-range index raises an error. Under Option Strict Off, the
            ' Object returned is cast to clsInvoiceDetail at run time.
            Item = mcolInvoiceDetails.Item(vvntIndexOrKey)
        End Get
    End Property
	
	Public ReadOnly Property Count As Integer
        Get
            Count = mcolInvoiceDetails.Count
        End Get
    End Property
	
    '##ModelId=3D7837D102A0
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolInvoiceDetails.Remove(vvntIndexOrKey)
    End Sub
	
    Public Sub Clear()
        Dim intCounter As Integer
			
        For intCounter = mcolInvoiceDetails.Count To 1 Step -1
            mcolInvoiceDetails.Remove(intCounter)
        Next intCounter
			
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolInvoiceDetails = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolInvoiceDetails = Nothing
    End Sub

End Class
