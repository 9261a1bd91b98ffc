Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsPrinters_NET.clsPrinters")> Public Class clsPrinters

	Private Const mstr_MODULE_NAME As String = "clsPrinters"

	''' <summary>
	''' A 1-based Microsoft.VisualBasic.Collection. Keys are optional, unique and compared without
	''' regard to case.
	''' </summary>
	Private mcolPrinter As Collection

	''' <summary>
	''' Exposes the live collection, not a copy. Items put in through it skip Add and are not typed.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'*********************************************************************************************
			'* Property:     CollectionObj (Read Only) (Protected)
			'* Description:  Provide a handle on our collection object
			'*				  (When inheriting, use CType(...) to return as your specific type)
			'*********************************************************************************************
			CollectionObj = mcolPrinter
		End Get
	End Property

	''' <summary>
	''' Returns the stored instance itself, so its DeviceName and Port are set after it is added.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinter
		'*********************************************************************************************
		'* Description: Add a new object to the collection
		'*********************************************************************************************

		Dim objNewMember As clsPrinter

		On Error GoTo ErrLabel

		objNewMember = New clsPrinter

		' An empty or Nothing key adds the printer unkeyed, so it can only be found by position.
		If Len(vstrKey) = 0 Then
			mcolPrinter.Add(objNewMember)
		Else
			' Reusing a key, even in another case, raises an error and leaves the collection
			' unchanged.
			mcolPrinter.Add(objNewMember, vstrKey)
		End If

		Add = objNewMember
		objNewMember = Nothing

		Exit Function
ErrLabel:
		With Err
			' Only a Source equal to this assembly's name becomes this method's name. Other
			' sources are kept.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPrinters.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		Add = Nothing
		Exit Function
	End Function

	''' <summary>
	''' Numbers are 1-based positions and Strings are keys, so Item(3) and Item("3") differ. A
	''' missing key raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinter
		Get
			'*********************************************************************************************
			'* Property:     Item (Read Only) (Public)
			'* Description:  Retrieve the indexed setting from the collection
			'*********************************************************************************************
			Item = mcolPrinter.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'*********************************************************************************************
			'* Property:     Count (Read Only) (Public)
			'* Description:  Count in collection
			'*********************************************************************************************
			Count = mcolPrinter.Count
		End Get
	End Property

	''' <summary>
	''' After a removal, later printers each move down one position.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'*********************************************************************************************
		'* Description: Remove an indexed item from the collection
		'*********************************************************************************************

		mcolPrinter.Remove(vvntIndexOrKey)

	End Sub

	Public Sub Clear()
		'*********************************************************************************************
		'* Description:  Remove all items
		'*********************************************************************************************
		Dim lngAttrib As Integer
		' Removes from the last position down so every index stays valid. An empty collection runs
		' no passes.
		For lngAttrib = mcolPrinter.Count To 1 Step - 1
			mcolPrinter.Remove(lngAttrib)
		Next lngAttrib

	End Sub

	Private Sub Class_Initialize_Renamed()
		'*********************************************************************************************
		'* Description:  Create the collection when this class is created
		'*********************************************************************************************
		mcolPrinter = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'*********************************************************************************************
		'* Description:  Destroy collection when this class is terminated
		'*********************************************************************************************
		Call Clear()
		mcolPrinter = Nothing
	End Sub

	''' <summary>
	''' Runs only at garbage collection. Printers still referenced elsewhere survive the Clear.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
