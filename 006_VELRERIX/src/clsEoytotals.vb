Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEOYTotal objects. Positions run from 1 to Count, and any key given must
''' be unique within the collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEoytotals")> Public Class clsEoytotals
	
	'local variable(s) to hold property value(s)
	Private mcolEoytotal As Collection
	
	'   local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsEoytotals"
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'used when referencing the entire collection from
			'other parts of the this or outside this app
			CollectionObj = mcolEoytotal
		End Get
	End Property
	
	''' <summary>
	''' With an empty key the new member is added unkeyed and can only be reached by position. A key
	''' already in use raises an error, and the new object is not kept.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEOYTotal
		On Error GoTo ErrorHandler
		
		'   declare object variable to add
		Dim objNewMember As New clsEOYTotal
		
		'   add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolEoytotal.Add(objNewMember)
		Else
			mcolEoytotal.Add(objNewMember, vstrKey)
		End If
		
		'   return the new object using the function name
		Add = objNewMember
		
		'   clean up
		objNewMember = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' The error is raised again with its original number and description. Source is
			' replaced only while it still equals this assembly's name, so a source set deeper
			' down is kept.
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' There is no explicit cast here. With Option Strict Off the conversion to clsEOYTotal happens
	''' at run time and fails if the collection holds another type.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEOYTotal
		Get
			'used when referencing an element in the collection
			'vntIndexOrKey contains either the index or key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
			Item = mcolEoytotal.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print clsAddresss.Count
			Count = mcolEoytotal.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vntIndexOrKey contains either the index or the key, which is why
		'it is declared as a Variant
		'Syntax: clsAddresss.Remove(xyz)
		mcolEoytotal.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		'   remove all items from the collection
		
		Dim lngCount As Integer
		
		' Removing from the highest index down keeps every index valid as items shift. An empty
		' collection skips the loop.
		For lngCount = mcolEoytotal.Count() To 1 Step -1
			mcolEoytotal.Remove((lngCount))
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolEoytotal = New Collection
	End Sub
	
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		'destroys collection when this class is terminated
		Clear()
		mcolEoytotal = Nothing
	End Sub
End Class
