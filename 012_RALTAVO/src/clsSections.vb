' Keeps clsSection records in a 1-based VB Collection: Add creates and optionally keys each
' record, and the other members delegate to the collection. CollectionObj hands out the inner
' collection itself, so changes made through it bypass Add.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsSections_NET.clsSections")> Public Class clsSections
	Private Const mstr_MODULE_NAME As String = "clsSections"
	Private mcolSection As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSection
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSection
		
		On Error GoTo ErrHandler
		
		Dim lobjSection As clsSection
		
		lobjSection = New clsSection
		
		If Len(vstrKey) = 0 Then
			mcolSection.Add(lobjSection)
		Else 
			mcolSection.Add(lobjSection, vstrKey)
		End If
		
		Add = lobjSection
		lobjSection = Nothing
		Exit Function
		
ErrHandler: 
		' Any failure in Add, such as a duplicate key, lands here. The Source is relabelled
		' "clsSections.Add" when it still names the assembly, and Raise rethrows the same error
		' number, so the caller sees the failure and nothing is added.
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsSections.Add"
			.Raise(.Number)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSection
		Get
			Item = mcolSection.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolSection.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolSection.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intCount As Integer
		Dim intLoop As Integer
		
		intCount = mcolSection.Count
		For intLoop = intCount To 1 Step - 1
			mcolSection.Remove(intLoop)
		Next intLoop
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolSection = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolSection = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
