' Holds clsUser objects in a Collection created in the constructor, reachable by a 1-based index
' or an optional string key. Add creates the member, stores it and returns it. The other members
' pass through to the same collection, which CollectionObj also returns for direct use.
Option Strict Off
Option Explicit On
<Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsUsers")> Public Class clsUsers
	
	Private Const mstr_MODULE_NAME As String = "clsUsers"
	
	Private mcolUser As Collection
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			CollectionObj = mcolUser
			
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUser
		
		On Error GoTo ErrHandler
		
		Dim pobjNewMember As New clsUser
		
		
		' Without a key the member can be found only by its position; a duplicate key makes the
		' collection raise an error, which ErrHandler passes on.
		If Len(vstrKey) = 0 Then
			Call mcolUser.Add(pobjNewMember)
		Else
			Call mcolUser.Add(pobjNewMember, vstrKey)
		End If
		
		' return the object created
		Add = pobjNewMember
		pobjNewMember = Nothing
		
ExitProc: 
		Exit Function

ErrHandler: 
		With Err()
			' Only errors whose source is this assembly get this method's name as their source;
			' the error is then raised again unchanged in number and description.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsUsers.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUser
		Get
			
			Item = mcolUser.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolUser.Count
			
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		Call mcolUser.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lngCount As Integer
		
		' Going from Count down to 1 keeps each index valid. With three members, this removes 3,
		' then 2, then 1.
		For	lngCount = mcolUser.Count To 1 Step -1
			Call mcolUser.Remove(lngCount)
		Next lngCount
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolUser = New Collection
		
	End Sub
	
	Public Sub New()
		
		MyBase.New()
		Class_Initialize_Renamed()
		
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Me.Clear()
		
		mcolUser = Nothing
		
	End Sub
End Class
