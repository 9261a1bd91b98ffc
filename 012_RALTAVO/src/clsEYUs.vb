' Keeps clsEYU objects in a Microsoft.VisualBasic.Collection. Add creates each one, stores it with
' or without a string key and returns it for the caller to fill. Item looks entries up, and Remove
' and Clear shrink the same collection that New creates.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEYUs")> Public Class clsEYUs
	
	Private Const mstr_MODULE_NAME As String = "clsEYUs"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolEYU As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolEYU
    End Get
End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEYU
		
		On Error GoTo Add_Err
		
		Dim lobjEYU As clsEYU
		lobjEYU = New clsEYU
		
		If Len(vstrKey) = 0 Then
			mcolEYU.Add(lobjEYU)
		Else
			' Collection keys are unique and compared without regard to case, so adding "A1" after
			' "a1" makes Add raise into Add_Err.
			mcolEYU.Add(lobjEYU, vstrKey)
		End If
		
		
		'return the object created
		Add = lobjEYU
		lobjEYU = Nothing
		Exit Function
		
Add_Err: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEYU
		Get
			Item = mcolEYU.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEYU.Count()
		End Get
	End Property
	
	
	
	''' <summary>
	''' Takes the same index-or-key argument as Item; an unknown key, or a position outside 1 to
	''' Count, raises.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolEYU.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = mcolEYU.Count To 1 Step -1
			mcolEYU.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolEYU = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolEYU = Nothing
		
	End Sub
End Class
