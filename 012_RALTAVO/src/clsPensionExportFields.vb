' Keeps clsPensionExportField objects in a VB Collection created in the constructor and emptied in
' the finalizer. Add creates, stores and returns each member. Item, Remove and Count go straight
' to the collection by 1-based position or by key. The collection keeps members in the order they
' were added, not by FieldOrder.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportFields")> Public Class clsPensionExportFields
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportFields"
	
	''' <summary>
	''' Exists from construction until the finalizer sets it to Nothing.
	''' </summary>
	Private mcolPensionExportField As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get 
			CollectionObj = mcolPensionExportField
		End Get
	End Property
	
	''' <summary>
	''' With an empty key the member is stored unkeyed. A key already used makes the add fail, and
	''' the caller gets the error, not an object.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportField
		'create a new object
		On Error GoTo Add_Error
		Dim objNewMember As clsPensionExportField
		objNewMember = New clsPensionExportField
		
		If Len(vstrKey) = 0 Then
			mcolPensionExportField.Add(objNewMember)
		Else
			mcolPensionExportField.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Add_Error: 
		objNewMember = Nothing
		' Only an error whose Source is this assembly's name is relabelled
		' clsPensionExportFields.Add before it is re-raised; the number and description are kept.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "clsPensionExportFields.Add"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Exit Function
	End Function
	
	''' <summary>
	''' Position runs from 1 to Count, and values outside that range, or a key not present, raise an
	''' error. With Option Strict Off, the Object is cast to clsPensionExportField at run time.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportField
		Get 
			Item = mcolPensionExportField.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolPensionExportField.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExportField.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim i As Integer
		' Counting down keeps each index valid as members are removed; three members go in the
		' order 3, 2, 1.
		For i = mcolPensionExportField.Count To 1 Step -1
			mcolPensionExportField.Remove(i)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExportField = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPensionExportField = Nothing
	End Sub
	
	''' <summary>
	''' Runs when the garbage collector chooses, so the collection is emptied at finalization, not
	''' when the owner drops it.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
