' Keeps clsPaySPP objects in a VB Collection created in the constructor and emptied in the
' finalizer. Add is the normal way in: it creates, stores and returns a member. Item, Remove and
' Count act on the collection directly, by 1-based position or by the string key.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsPaySPPs_NET.clsPaySPPs")> Public Class clsPaySPPs
	
	Private Const mstr_MODULE_NAME As String = "clsPaySPPs"
	
	''' <summary>
	''' Only the constructor creates this and only the finalizer sets it to Nothing, so in between
	''' it can be used safely by every member.
	''' </summary>
	Private mcolPaySPP As Collection
	
	''' <summary>
	''' This is the inner collection itself, so callers can store items here that bypass Add.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get 
			CollectionObj = mcolPaySPP
		End Get
	End Property
	
	''' <summary>
	''' With no key the member is added unkeyed and can be reached only by position. A duplicate key
	''' makes the Collection reject the add, and the error goes to the handler.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySPP
		'create a new object
		On Error GoTo Add_Error
		Dim objNewMember As clsPaySPP
		objNewMember = New clsPaySPP
		
		If Len(vstrKey) = 0 Then
			mcolPaySPP.Add(objNewMember)
		Else
			mcolPaySPP.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Add_Error: 
		objNewMember = Nothing
		' The original error number and description reach the caller; only an error sourced from
		' this assembly is relabelled clsPaySPPs.Add.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "clsPaySPPs.Add"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Exit Function
	End Function
	
	''' <summary>
	''' A missing key or an index outside 1 to Count raises an error, and a non-clsPaySPP item
	''' placed through CollectionObj fails the run-time cast.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySPP
		Get 
			Item = mcolPaySPP.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolPaySPP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPaySPP.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim i As Integer
		' Each removal shifts later items down, so the loop runs from Count down to 1; with Count
		' zero it does not run at all.
		For i = mcolPaySPP.Count To 1 Step -1
			mcolPaySPP.Remove(i)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPaySPP = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPaySPP = Nothing
	End Sub
	
	''' <summary>
	''' The garbage collector chooses when this runs, so the members are released then, not when the
	''' owner drops its reference.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
