''' <summary>
''' Keeps clsCredential objects in a VB Collection behind a typed wrapper. New must run first, since
''' it creates the collection every other member uses; Add then creates, stores and returns each
''' credential, and Item, Count, Remove and Clear pass straight through to the collection.
''' </summary>
<Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCredentials")> _
Public Class clsCredentials
	
	Private mcolCredential As Collection

	Private Const mstr_MODULE_NAME As String = "clsCredentials"
	
	Public ReadOnly Property CollectionObj() As Collection
		
		Get
			
			CollectionObj = mcolCredential
			
		End Get
		
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCredential
		
		On Error GoTo Add_Error
		
		Dim objNewMember As clsCredential
		objNewMember = New clsCredential
		
		If Len(vstrKey) = 0 Then
			
			mcolCredential.Add(objNewMember)
			
		Else
			
			mcolCredential.Add(objNewMember, vstrKey)
			
		End If
		
		Add = objNewMember
		objNewMember = Nothing
		Exit Function
		
Add_Error: 
		
		With Err
			
			' Only an error whose Source is this assembly's name is relabelled
			' "clsCredentials.Add"; errors from elsewhere keep their Source, and both are
			' re-raised with the original number and description.
			If .Source = My.Application.Info.AssemblyName Then
				
				.Source = "clsCredentials.Add"
				
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With

	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCredential
		Get
			
			Item = mcolCredential.Item(vvntIndexOrKey)
			
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolCredential.Count
			
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolCredential.Remove(vvntIndexOrKey)
		
	End Sub

	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		For lngCounter = mcolCredential.Count To 1 Step -1
			
			mcolCredential.Remove(lngCounter)
			
		Next lngCounter
		
	End Sub

	Private Sub Class_Initialize_Renamed()
		
		mcolCredential = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		Class_Initialize_Renamed()
		
	End Sub

	Private Sub Class_Terminate_Renamed()
		
		Clear()
		
		mcolCredential = Nothing
		
	End Sub

End Class
