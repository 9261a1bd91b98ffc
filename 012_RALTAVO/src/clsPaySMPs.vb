' Keeps a set of clsPaySMP objects in a VB Collection that the constructor creates and the
' finalizer empties. New members come from Add, which both stores and returns them. Item, Remove
' and Count pass straight to the collection, which takes 1-based positions or the key given to
' Add.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsPaySMPs_NET.clsPaySMPs")> Public Class clsPaySMPs
	
	Private Const mstr_MODULE_NAME As String = "clsPaySMPs"
	
	Private mcolPaySMP As Collection
	
	''' <summary>
	''' Returns the live inner collection, not a copy, so anything added or removed through it shows
	''' up in Item and Count.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get 
			CollectionObj = mcolPaySMP
		End Get
	End Property
	
	''' <summary>
	''' An empty key adds the member unkeyed. A key already in use makes Collection.Add fail, and
	''' nothing is returned.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySMP
		'create a new object
		On Error GoTo Add_Error
		Dim objNewMember As clsPaySMP
		objNewMember = New clsPaySMP
		
		If Len(vstrKey) = 0 Then
			mcolPaySMP.Add(objNewMember)
		Else
			mcolPaySMP.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Add_Error: 
		objNewMember = Nothing
		' The error is re-raised to the caller; only an error whose Source is this assembly's name
		' is relabelled clsPaySMPs.Add, and any other Source is kept.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "clsPaySMPs.Add"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Exit Function
	End Function
	
	''' <summary>
	''' With Option Strict Off the Object from the collection is cast at run time, so anything other
	''' than a clsPaySMP put in through CollectionObj fails here. A missing key or an index outside
	''' 1 to Count raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySMP
		Get 
			Item = mcolPaySMP.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolPaySMP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPaySMP.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim i As Integer
		' Going from the last position down keeps every index valid. With three members it removes
		' 3, then 2, then 1; counting upward would skip members as the rest shift down.
		For i = mcolPaySMP.Count To 1 Step -1
			mcolPaySMP.Remove(i)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPaySMP = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPaySMP = Nothing
	End Sub
	
	''' <summary>
	''' This runs when the garbage collector finalizes the object, at a time it chooses, not when
	''' the last reference is dropped.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
