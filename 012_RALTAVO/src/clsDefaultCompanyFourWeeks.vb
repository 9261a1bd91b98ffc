' Holds an ordered, optionally keyed set of clsDefaultCompanyFourWeek objects in a VB Collection
' that the constructor creates. Add builds an empty member, stores it and returns it for the
' caller to fill in. Item and Remove take either a 1-based position or a string key. Clear empties
' the set, and Finalize calls it before dropping the collection.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("clsDefaultCompanyFourWeeks_NET.clsDefaultCompanyFourWeeks")> Public Class clsDefaultCompanyFourWeeks
	
	'local variable(s) to hold property value(s)
	Const mstr_MODULE_NAME As String = "clsDefaultCompanyFourWeeks"
	
	'local collection to hold data
	Private mcolDefaultCompanyFourWeek As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			CollectionObj = mcolDefaultCompanyFourWeek
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompanyFourWeek
		'create a new object
		On Error GoTo Add_Err
		
		Dim objNewMember As clsDefaultCompanyFourWeek
		objNewMember = New clsDefaultCompanyFourWeek
		
		' An empty key stores the member unkeyed, so it can then be reached only by position.
		If Len(vstrKey) = 0 Then
			mcolDefaultCompanyFourWeek.Add(objNewMember)
		Else
			' A key already in use makes Collection.Add fail, which jumps to Add_Err.
			mcolDefaultCompanyFourWeek.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
Add_End: 
		Add = objNewMember
		objNewMember = Nothing
		Exit Function
		
Add_Err: 
		With Err
			' Errors raised within this assembly are relabelled with this method's name before
			' being re-raised to the caller, so no member is returned.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyFourWeeks.Add"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompanyFourWeek
		Get
			Item = mcolDefaultCompanyFourWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyFourWeek.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolDefaultCompanyFourWeek.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intLoop As Integer
		
		' Removing from the last position down keeps each remaining index valid as the collection
		' shrinks.
		For intLoop = mcolDefaultCompanyFourWeek.Count To 1 Step -1
			mcolDefaultCompanyFourWeek.Remove(intLoop)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyFourWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		
		mcolDefaultCompanyFourWeek = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
