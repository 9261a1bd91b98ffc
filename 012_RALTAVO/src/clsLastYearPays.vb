' Manages clsLastYearPay records in a VB Collection that the constructor creates. Add makes and
' stores a blank record under an optional key and returns it, and the other members read, remove
' or clear entries of that same collection.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsLastYearPays_NET.clsLastYearPays")> Public Class clsLastYearPays
	Const mstr_MODULE_NAME As String = "clsLastYearPays"
	
	Private mcolLastYearPay As Collection
	
    Public ReadOnly Property CollectionObj As Collection
        Get
            CollectionObj = mcolLastYearPay
        End Get
    End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLastYearPay
		On Error GoTo Add_Err
        Dim objclsLastYearPay As New clsLastYearPay

        If Len(vstrKey) = 0 Then
            mcolLastYearPay.Add(objclsLastYearPay)
        Else
            ' The key must be unique regardless of case. Otherwise Collection.Add raises an error,
            ' and the handler re-raises it with the same number and description.
            mcolLastYearPay.Add(objclsLastYearPay, vstrKey)
        End If

        Add = objclsLastYearPay
        objclsLastYearPay = Nothing

        Exit Function

Add_Err:
        With Err
            ' Source is matched exactly, case included, against the assembly name before being
            ' rewritten to clsLastYearPays.Add.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

	End Function
	
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLastYearPay
        Get
            Item = mcolLastYearPay.Item(vvntIndexOrKey)
        End Get
    End Property
	
	Public ReadOnly Property Count As Integer
        Get
            Count = mcolLastYearPay.Count
        End Get
    End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' Removing by index shifts every later item down by one, so any index a caller holds for a
		' later item now points one place further on.
		mcolLastYearPay.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		
		Dim intCounter As Integer
		
		For intCounter = mcolLastYearPay.Count To 1 Step - 1
			mcolLastYearPay.Remove(intCounter)
		Next intCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed() 
        mcolLastYearPay = New Collection
    End Sub
	
	Public Sub New() 
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	Private Sub Class_Terminate_Renamed() 
        Clear()
        mcolLastYearPay = Nothing
    End Sub
	
End Class
