' Keeps clsPayTaxCredit objects in a VB Collection that the constructor creates and the finalizer
' empties. Add creates, stores and returns each member. Item, Remove and Count go straight to the
' collection by 1-based position or key. Unlike its sibling collections, its Add error handler
' matches the error source against the application title.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsPayTaxCredits_NET.clsPayTaxCredits")> Public Class clsPayTaxCredits
	
	Private Const mstr_MODULE_NAME As String = "clsPayTaxCredits"
	
	''' <summary>
	''' Built in the constructor and released in the finalizer; every other member assumes it
	''' exists.
	''' </summary>
	Private mcolPayTaxCredit As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get 
			CollectionObj = mcolPayTaxCredit
		End Get
	End Property
	
	''' <summary>
	''' An empty key stores the member unkeyed. A key already used makes the Collection reject the
	''' add, and the error goes to the handler.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayTaxCredit
		'create a new object
		On Error GoTo Add_Error
		Dim objNewMember As clsPayTaxCredit
		objNewMember = New clsPayTaxCredit
		
		If Len(vstrKey) = 0 Then
			mcolPayTaxCredit.Add(objNewMember)
		Else
			mcolPayTaxCredit.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Add_Error: 
		objNewMember = Nothing
		' Source is compared, ignoring case, with the application Title rather than the assembly
		' name. Only when they match is it replaced with clsPayTaxCredits.Add; any other source
		' reaches the caller unchanged.
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "clsPayTaxCredits.Add"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Exit Function
	End Function
	
	''' <summary>
	''' The result is cast from Object at run time, so a foreign object added through CollectionObj
	''' fails here. A missing key or an index outside 1 to Count raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayTaxCredit
		Get 
			Item = mcolPayTaxCredit.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolPayTaxCredit.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayTaxCredit.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim i As Integer
		' Removes from the highest position down, so each index stays valid; for Count 2 it
		' removes 2 then 1.
		For i = mcolPayTaxCredit.Count To 1 Step -1
			mcolPayTaxCredit.Remove(i)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPayTaxCredit = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPayTaxCredit = Nothing
	End Sub
	
	''' <summary>
	''' Runs when the garbage collector finalizes the object, so the collection is emptied at that
	''' point, not when it is dereferenced.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
