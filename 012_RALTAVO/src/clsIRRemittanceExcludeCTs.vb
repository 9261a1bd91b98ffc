' Wraps a VB Collection of clsIRRemittanceExcludeCT objects that the constructor creates. Add
' builds a blank item, inserts it under an optional key and returns it, while Item, Count, Remove
' and Clear pass straight through to the collection, which uses 1-based indexes and
' case-insensitive string keys.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCTs")> Public Class clsIRRemittanceExcludeCTs
    
    Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCTs"
	
	Private mcolIRRemittanceExcludeCT As Collection
	
    Public ReadOnly Property CollectionObj As Collection
        Get
            CollectionObj = mcolIRRemittanceExcludeCT
        End Get
    End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsIRRemittanceExcludeCT
		On Error GoTo Add_Err
        Dim objclsIRRemittanceExcludeCT As New clsIRRemittanceExcludeCT

        If Len(vstrKey) = 0 Then
            mcolIRRemittanceExcludeCT.Add(objclsIRRemittanceExcludeCT)
        Else
            ' A key already in the collection raises an error, the item is not added, and the
            ' handler re-raises the error to the caller.
            mcolIRRemittanceExcludeCT.Add(objclsIRRemittanceExcludeCT, vstrKey)
        End If

        Add = objclsIRRemittanceExcludeCT
        ' Clearing the local does not affect the caller, because Add already holds the same
        ' reference.
        objclsIRRemittanceExcludeCT = Nothing

        Exit Function

Add_Err:
        With Err
            ' Only an error whose Source is exactly the assembly name gets the module and method
            ' name. Errors from elsewhere keep their own Source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsIRRemittanceExcludeCT
        Get
            Item = mcolIRRemittanceExcludeCT.Item(vvntIndexOrKey)
        End Get
    End Property

	Public ReadOnly Property Count As Integer
        Get
            Count = mcolIRRemittanceExcludeCT.Count
        End Get
    End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolIRRemittanceExcludeCT.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
        Dim intCounter As Integer

        ' Removing from the top keeps the remaining indexes valid. Counting up from 1 would skip
        ' items once the first removal shifts the rest down.
        For intCounter = mcolIRRemittanceExcludeCT.Count To 1 Step -1
            mcolIRRemittanceExcludeCT.Remove(intCounter)
        Next intCounter

    End Sub
	
	Private Sub Class_Initialize_Renamed() 
        mcolIRRemittanceExcludeCT = New Collection
    End Sub
	
	Public Sub New() 
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	
	Private Sub Class_Terminate_Renamed() 
        Clear()
        mcolIRRemittanceExcludeCT = Nothing
    End Sub
	
End Class
