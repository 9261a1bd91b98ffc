''' <summary>
''' Holds clsCustomer objects in a private VB Collection created by the constructor, and exposes
''' typed Add, Item, Count, Remove and Clear over it. Add returns the new, still-empty customer, so
''' the caller fills its properties after it is already stored.
''' </summary>
<Runtime.InteropServices.ProgId("clsCustomers_NET.clsCustomers")> _
Public Class clsCustomers
	
	Private mcolCustomer As Collection

	Private Const mstr_MODULE_NAME As String = "clsCustomers"
	
	Public ReadOnly Property CollectionObj() As Collection
		
		Get
			
			CollectionObj = mcolCustomer
			
		End Get
		
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCustomer
		
		On Error GoTo Add_Error
		
		Dim objNewMember As clsCustomer
		objNewMember = New clsCustomer
		
		If Len(vstrKey) = 0 Then
			
			mcolCustomer.Add(objNewMember)
			
		Else
			
			mcolCustomer.Add(objNewMember, vstrKey)
			
		End If
		
		Add = objNewMember
		objNewMember = Nothing
		Exit Function
		
Add_Error: 
		
		With Err
			
			If .Source = My.Application.Info.AssemblyName Then
				
				.Source = "clsCustomers.Add"
				
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With

	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCustomer
		Get
			
			Item = mcolCustomer.Item(vvntIndexOrKey)
			
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolCustomer.Count
			
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolCustomer.Remove(vvntIndexOrKey)
		
	End Sub

	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		' Counts down from the last index to 1 so every removal targets an item still present:
		' with 3 customers it removes index 3, then 2, then 1, whereas counting up would reach
		' index 3 after only one remained.
		For lngCounter = mcolCustomer.Count To 1 Step -1
			
			mcolCustomer.Remove(lngCounter)
			
		Next lngCounter
		
	End Sub

	Private Sub Class_Initialize_Renamed()
		
		mcolCustomer = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		Class_Initialize_Renamed()
		
	End Sub

	Private Sub Class_Terminate_Renamed()
		
		Clear()
		
		mcolCustomer = Nothing
		
	End Sub
End Class
