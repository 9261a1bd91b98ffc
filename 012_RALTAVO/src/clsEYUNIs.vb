' Stores clsEYUNI objects in a Microsoft.VisualBasic.Collection for callers to build up and read
' back. Add creates, stores and returns each new row, optionally under a string key. Item, Count,
' Remove and Clear all act on the collection that the constructor creates first.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEYUNIs")> Public Class clsEYUNIs
	
	Private Const mstr_MODULE_NAME As String = "clsEYUNIs"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolEYUNI As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolEYUNI
    End Get
End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEYUNI
		
		On Error GoTo Add_Err
		
		Dim lobjEYUNI As clsEYUNI
		lobjEYUNI = New clsEYUNI
		
		If Len(vstrKey) = 0 Then
			mcolEYUNI.Add(lobjEYUNI)
		Else
			mcolEYUNI.Add(lobjEYUNI, vstrKey)
		End If
		
		
		'return the object created
		Add = lobjEYUNI
		lobjEYUNI = Nothing
		Exit Function
		
Add_Err: 
		' Only a Source equal to this assembly's name is replaced by clsEYUNIs.Add; any other
		' source, and the error number and description, are raised again unchanged.
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	''' <summary>
	''' Because Option Strict is Off, the stored Object is converted to clsEYUNI implicitly; an item
	''' of another type put in through CollectionObj fails this conversion at run time.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEYUNI
		Get
			Item = mcolEYUNI.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEYUNI.Count()
		End Get
	End Property
	
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolEYUNI.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = mcolEYUNI.Count To 1 Step -1
			mcolEYUNI.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolEYUNI = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolEYUNI = Nothing
		
	End Sub
End Class
