' Keeps clsPensionExportDetail objects in a VB Collection that the constructor creates and the
' finalizer empties. Add creates, stores and returns each member. Item, Remove and Count reach the
' collection by 1-based position or key. Members keep the order they were added in, not their
' RowOrder values.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportDetails")> Public Class clsPensionExportDetails
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportDetails"
	
	''' <summary>
	''' Set in the constructor and released only in the finalizer, so every member can use it in
	''' between.
	''' </summary>
	Private mcolPensionExportDetail As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get 
			CollectionObj = mcolPensionExportDetail
		End Get
	End Property
	
	''' <summary>
	''' Without a key the member is stored unkeyed; a duplicate key makes the add fail, and no
	''' object is returned.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportDetail
		'create a new object
		On Error GoTo Add_Error
		Dim objNewMember As clsPensionExportDetail
		objNewMember = New clsPensionExportDetail
		
		If Len(vstrKey) = 0 Then
			mcolPensionExportDetail.Add(objNewMember)
		Else
			mcolPensionExportDetail.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Add_Error: 
		objNewMember = Nothing
		' The error is passed on to the caller; only one sourced from this assembly is relabelled
		' clsPensionExportDetails.Add.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "clsPensionExportDetails.Add"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Exit Function
	End Function
	
	''' <summary>
	''' A missing key or out-of-range index raises an error; an item of another type, put in through
	''' CollectionObj, fails the run-time cast.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportDetail
		Get 
			Item = mcolPensionExportDetail.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolPensionExportDetail.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExportDetail.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim i As Integer
		' Removing from the end keeps each remaining index valid; an empty collection skips the
		' loop.
		For i = mcolPensionExportDetail.Count To 1 Step -1
			mcolPensionExportDetail.Remove(i)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExportDetail = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPensionExportDetail = Nothing
	End Sub
	
	''' <summary>
	''' The garbage collector decides when this runs, so the members are let go then, not when the
	''' last reference is dropped.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
