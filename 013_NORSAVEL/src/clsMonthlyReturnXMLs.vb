Option Strict Off
Option Explicit On
''' <summary>
''' Wraps a VB Collection of clsMonthlyReturnXML. Indices are 1-based, and keys, when given, must be
''' unique.
''' </summary>
Friend Class clsMonthlyReturnXMLs
	
	Private Const mstr_MODULE_NAME As String = "clsMonthlyReturnXMLs"
	
	Private mcolMonthlyReturnXML As Collection
	
	
	' Makes the actual (native) collection object accessible.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolMonthlyReturnXML
		End Get
	End Property
	
	' Adds an object of the appropriate type to the collection.
	Public Function Add(Optional ByVal vstrKey As String = "") As clsMonthlyReturnXML
		
		On Error GoTo ErrLabel
		
		Dim lobjMonthlyReturnXML As New clsMonthlyReturnXML
		
		' An empty key adds the item without a key, so it can only be reached by index.
		If Len(vstrKey) = 0 Then
			mcolMonthlyReturnXML.Add(lobjMonthlyReturnXML)
		Else
			mcolMonthlyReturnXML.Add(lobjMonthlyReturnXML, vstrKey)
		End If
		
		Add = lobjMonthlyReturnXML
		lobjMonthlyReturnXML = Nothing
		
		Exit Function
ErrLabel: 
		
		With Err
			' Collection errors such as a duplicate key are raised again to the caller. Only
			' errors whose Source is the assembly name get this method's name.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsMonthlyReturnXMLs.Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	' Returns a specific element of the collection.
	Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsMonthlyReturnXML
		Get
			' A missing key or an out-of-range index raises an error from the Collection.
			item = mcolMonthlyReturnXML.Item(vvntIndexOrKey)
		End Get
	End Property
	
	' Returns the number of objects in the collection.
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolMonthlyReturnXML.Count
		End Get
	End Property
	
	' Removes a specific element from the collection.
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolMonthlyReturnXML.Remove(vvntIndexOrKey)
	End Sub
	
	' Clears the collection.
	Public Sub Clear()
		
		Dim lintIndex As Integer
		
		' Removing from the last index down keeps each remaining index valid; counting upward
		' would skip items as later ones shift down.
		For lintIndex = mcolMonthlyReturnXML.Count To 1 Step -1
			mcolMonthlyReturnXML.Remove(lintIndex)
		Next 
		
	End Sub
	
	
	' Initialise an object before it is used and e.g. the collection that holds the element objects.
	Private Sub Class_Initialize_Renamed()
		
		mcolMonthlyReturnXML = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Clean up the collection when the object is destroyed.
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolMonthlyReturnXML = Nothing
		
	End Sub
	
	' Append an existing MonthlyReturnXML object to the collection
	Public Function Append(ByRef robjMonthlyReturnXML As clsMonthlyReturnXML, Optional ByVal vstrKey As String = "") As Boolean
		
		On Error GoTo ErrLabel
		
		If Len(vstrKey) = 0 Then
			' The caller's object is stored, not a copy, so later changes made through
			' robjMonthlyReturnXML show in the collection.
			mcolMonthlyReturnXML.Add(robjMonthlyReturnXML)
		Else
			mcolMonthlyReturnXML.Add(robjMonthlyReturnXML, vstrKey)
		End If
		
		Append = True
		
		Exit Function
ErrLabel: 
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsMonthlyReturnXMLs.Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
End Class
