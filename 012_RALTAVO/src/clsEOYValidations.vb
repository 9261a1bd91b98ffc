' Keeps clsEOYValidation objects in a Microsoft.VisualBasic.Collection, in insertion order and
' optionally under string keys. Add builds each object, stores it and returns it so the caller can
' set its properties. Item, Count, Remove and Clear work on the same collection, and CollectionObj
' exposes it directly. New must create the collection before any other member runs, since each one
' uses it.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsEOYValidations_NET.clsEOYValidations")> Public Class clsEOYValidations
	
	Private Const mstr_MODULE_NAME As String = "clsEOYValidations"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolEOYValidation As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolEOYValidation
    End Get
End Property
	
	
	''' <summary>
	''' A key of "" or Nothing has Len 0, so the object is stored unkeyed and can only be reached by
	''' its 1-based position.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEOYValidation
		
		On Error GoTo Add_Err
		
		Dim lobjEOYValidation As clsEOYValidation
		lobjEOYValidation = New clsEOYValidation
		
		If Len(vstrKey) = 0 Then
			mcolEOYValidation.Add(lobjEOYValidation)
		Else
			mcolEOYValidation.Add(lobjEOYValidation, vstrKey)
		End If
		
		'return the object created
		Add = lobjEOYValidation
		lobjEOYValidation = Nothing
		Exit Function
		
Add_Err: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEOYValidation
		Get
			Item = mcolEOYValidation.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEOYValidation.Count()
		End Get
	End Property
	
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolEOYValidation.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		' Runs backwards because each removal shifts later items down; with three items it removes
		' 3, 2, 1, and on an empty collection it does nothing.
		For lngCount = mcolEOYValidation.Count To 1 Step -1
			mcolEOYValidation.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolEOYValidation = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolEOYValidation = Nothing
		
	End Sub
End Class
