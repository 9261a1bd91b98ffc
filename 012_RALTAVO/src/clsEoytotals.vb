' Holds clsEOYTotal objects in a Microsoft.VisualBasic.Collection. Add creates an object, stores
' it under an optional string key and returns it. Item, Count, Remove and Clear all operate on the
' collection that the constructor builds, and CollectionObj hands that same instance to callers.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEoytotals")> Public Class clsEoytotals
	
	Private Const mstr_MODULE_NAME As String = "clsEoytotals"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolEoytotal As Collection
	
	''' <summary>
	''' Returns the live collection, not a copy, so changes a caller makes through it show up in
	''' Count and Item here.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolEoytotal
    End Get
End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEOYTotal
		
		On Error GoTo Add_Err
		
		Dim lobjEoytotal As clsEOYTotal
		lobjEoytotal = New clsEOYTotal
		
		If Len(vstrKey) = 0 Then
			mcolEoytotal.Add(lobjEoytotal)
		Else
			mcolEoytotal.Add(lobjEoytotal, vstrKey)
		End If
		
		'return the object created
		Add = lobjEoytotal
		' Clearing the local does not affect the object, because the return value and the
		' collection still hold it.
		lobjEoytotal = Nothing
		Exit Function
		
Add_Err: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEOYTotal
		Get
			Item = mcolEoytotal.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEoytotal.Count()
		End Get
	End Property
	
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolEoytotal.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = mcolEoytotal.Count To 1 Step -1
			mcolEoytotal.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolEoytotal = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolEoytotal = Nothing
		
	End Sub
End Class
