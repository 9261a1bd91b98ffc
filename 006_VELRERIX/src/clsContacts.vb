''' <summary>
''' Wraps a VB Collection of clsContact objects and carries a COM ProgId. The constructor creates
''' the inner collection; Add builds a new clsContact, stores it with an optional key and returns
''' it; Item and Remove take a 1-based index or a key; Clear empties it. CollectionObj hands out the
''' inner collection itself, so changes made through it show here.
''' </summary>
<Runtime.InteropServices.ProgId("clsContacts_NET.clsContacts")> _
Public Class clsContacts
	
	Private mcolContact As Collection

	Private Const mstr_MODULE_NAME As String = "clsContacts"
	
	Public ReadOnly Property CollectionObj() As Collection
		
		Get
			
			CollectionObj = mcolContact
			
		End Get
		
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsContact
		
		On Error GoTo Add_Error
		
		Dim objNewMember As clsContact
		objNewMember = New clsContact
		
		' An empty key adds the member unkeyed; a key already in use makes Collection.Add fail,
		' and the handler below re-raises that error.
		If Len(vstrKey) = 0 Then
			
			mcolContact.Add(objNewMember)
			
		Else
			
			mcolContact.Add(objNewMember, vstrKey)
			
		End If
		
		Add = objNewMember
		objNewMember = Nothing
		Exit Function
		
Add_Error: 
		
		With Err
			
			If .Source = My.Application.Info.AssemblyName Then
				
				.Source = "clsContacts.Add"
				
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With

	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsContact
		Get
			
			Item = mcolContact.Item(vvntIndexOrKey)
			
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolContact.Count
			
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolContact.Remove(vvntIndexOrKey)
		
	End Sub

	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		For lngCounter = mcolContact.Count To 1 Step -1
			
			mcolContact.Remove(lngCounter)
			
		Next lngCounter
		
	End Sub

	Private Sub Class_Initialize_Renamed()
		
		mcolContact = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		Class_Initialize_Renamed()
		
	End Sub

	Private Sub Class_Terminate_Renamed()
		
		Clear()
		
		mcolContact = Nothing
		
	End Sub

End Class
