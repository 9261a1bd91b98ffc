Option Strict Off
Option Explicit On

''' <summary>
''' Keyed collection of clsEYUNI rows. Positions are 1-based, keys must be unique, and the live
''' collection is exposed through CollectionObj.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEYUNIs")> Public Class clsEYUNIs
	
	'local variable(s) to hold property value(s)
	Private mcolEYUNI As Collection

   'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsEYUNIs"
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'used when referencing the entire collection from
			'other parts of the this or outside this app
			CollectionObj = mcolEYUNI
		End Get
    End Property
	
    ''' <summary>
    ''' Without a key the row is reachable only by position. Adding a key that already exists raises
    ''' an error and the row is not kept.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEYUNI
		On Error GoTo ErrorHandler
		
        'declare object variable to add
        Dim objNewMember As New clsEYUNI

        'add the object to the collection
        If Len(vstrKey) = 0 Then
            mcolEYUNI.Add(objNewMember)
        Else
            mcolEYUNI.Add(objNewMember, vstrKey)
        End If

        'return the new object using the function name
        Add = objNewMember

		'clean up
		objNewMember = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err 
			' Renames Source only when it is still this assembly's name, then re-raises with the
			' original number and description.
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
    Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEYUNI
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the index or key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
            Item = DirectCast(mcolEYUNI.Item(vvntIndexOrKey), clsEYUNI)
        End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print clsAddresss.Count
			Count = mcolEYUNI.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vntIndexOrKey contains either the index or the key, which is why
		'it is declared as a Variant
		'Syntax: clsAddresss.Remove(xyz)
		mcolEYUNI.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		'   remove all items from the collection
		
		Dim lngCount As Integer
		
		' Removal runs from the last index down so that each remaining index stays valid.
		For lngCount = mcolEYUNI.Count() To 1 Step -1
			mcolEYUNI.Remove((lngCount))
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolEYUNI = New Collection
	End Sub
	
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		'destroys collection when this class is terminated
		Clear()
		mcolEYUNI = Nothing
	End Sub
End Class
