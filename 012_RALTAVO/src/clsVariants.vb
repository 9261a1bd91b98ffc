' Stores clsVariant records in a Collection that the constructor creates, keyed by an optional
' string and always reachable by a 1-based position. Add makes each new record itself and returns
' it so the caller can set its properties. Lookups, removal and counting go straight to the same
' collection that CollectionObj returns.
Option Strict Off
Option Explicit On
<Runtime.InteropServices.ProgId("clsVariants_NET.clsVariants")> Public Class clsVariants
	
	Private Const mstr_MODULE_NAME As String = "clsVariants"
	
	Private mcolVariant As Collection
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			CollectionObj = mcolVariant
			
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsVariant
		
		On Error GoTo ErrHandler
		
		Dim pobjNewMember As New clsVariant
		
		
		' A record added without a key has only a position; adding a key that is already present
		' raises an error in the collection.
		If Len(vstrKey) = 0 Then
			Call mcolVariant.Add(pobjNewMember)
		Else
			Call mcolVariant.Add(pobjNewMember, vstrKey)
		End If
		
		' return the object created
		Add = pobjNewMember
		pobjNewMember = Nothing
		
ExitProc: 
		Exit Function

ErrHandler: 
		With Err()
			' Errors raised inside this assembly take this method's name as their source before
			' being raised again; errors from other sources pass through unchanged.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsVariants.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsVariant
		Get
			
			' Accepts either an Integer position or a String key; a missing key or an out-of-range
			' position raises an error from the collection.
			Item = mcolVariant.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolVariant.Count
			
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		Call mcolVariant.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lngCount As Integer
		
		' Removes from the end so that each remaining index stays valid while the loop runs.
		For	lngCount = mcolVariant.Count To 1 Step -1
			Call mcolVariant.Remove(lngCount)
		Next lngCount
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolVariant = New Collection
		
	End Sub
	
	Public Sub New()
		
		MyBase.New()
		Class_Initialize_Renamed()
		
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Me.Clear()
		
		mcolVariant = Nothing
		
	End Sub
End Class
