Option Strict Off
Option Explicit On

''' <summary>
''' Keyed collection of clsEYU records. Positions are 1-based, and CollectionObj returns the live
''' collection, so outside changes are visible here.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEYUs")> Public Class clsEYUs
	
	'local variable(s) to hold property value(s)
	Private mcolEYU As Collection

   'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsEYUs"
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'used when referencing the entire collection from
			'other parts of the this or outside this app
			CollectionObj = mcolEYU
		End Get
    End Property
	
    ''' <summary>
    ''' An empty key adds the record unkeyed. A duplicate key raises an error and the new record is
    ''' dropped.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEYU
		On Error GoTo ErrorHandler
		
        'declare object variable to add
        Dim objNewMember As New clsEYU

        'add the object to the collection
        If Len(vstrKey) = 0 Then
            mcolEYU.Add(objNewMember)
        Else
            mcolEYU.Add(objNewMember, vstrKey)
        End If

        'return the new object using the function name
        Add = objNewMember

		'clean up
		objNewMember = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err 
			' Re-raises the same error. Source is replaced only while it equals this assembly's
			' name.
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEYU
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the index or key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
            Item = DirectCast(mcolEYU.Item(vvntIndexOrKey), clsEYU)
        End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print clsAddresss.Count
			Count = mcolEYU.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vntIndexOrKey contains either the index or the key, which is why
		'it is declared as a Variant
		'Syntax: clsAddresss.Remove(xyz)
		mcolEYU.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		'   remove all items from the collection
		
		Dim lngCount As Integer
		
		' Counting down avoids skipping items as indexes shift after each removal.
		For lngCount = mcolEYU.Count() To 1 Step -1
			mcolEYU.Remove((lngCount))
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolEYU = New Collection
	End Sub
	
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		'destroys collection when this class is terminated
		Clear()
		mcolEYU = Nothing
	End Sub
End Class
