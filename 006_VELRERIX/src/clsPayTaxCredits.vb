''' <summary>
''' Keyed, one-based collection of clsPayTaxCredit objects wrapping a Microsoft.VisualBasic
''' Collection. COM clients create it by this ProgId string, so renaming it breaks any caller that
''' still uses the old name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayTaxCredits_NET.clsPayTaxCredits")> Public Class clsPayTaxCredits
	Private Const mstr_MODULE_NAME As String = "clsPayTaxCredits"
	
	''' <summary>
	''' Created by the constructor through Class_Initialize_Renamed; every member below assumes it
	''' is set.
	''' </summary>
	Private mcolPayTaxCredit As Collection
	''' <summary>
	''' Returns the inner collection itself, not a copy, so adding or removing through it changes
	''' this wrapper's Count and positions. Anything added there that is not a clsPayTaxCredit makes
	''' Item fail when that entry is read.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayTaxCredit
		End Get
	End Property
	
	''' <summary>
	''' Creates an empty clsPayTaxCredit, stores it and hands it back for the caller to fill in.
	''' With an empty or omitted key it can only be reached by position. A key already in use raises
	''' an error and nothing is added.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayTaxCredit
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Add()                                                                             *
		'                                                                                                   *
		' Description: Adds an item (object) to the collection.                                         *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		On Error GoTo Add_Error
		
		Dim objNewMember As clsPayTaxCredit
		objNewMember = New clsPayTaxCredit
		' Len also returns 0 for Nothing, so a Nothing key takes the unkeyed path too.
		If Len(vstrKey) = 0 Then
			mcolPayTaxCredit.Add(objNewMember)
		Else
			mcolPayTaxCredit.Add(objNewMember, vstrKey)
		End If
		'return the object created
		Add = objNewMember
		' Only clears the local reference; the collection and the caller still hold the object.
		objNewMember = Nothing
		Exit Function

Add_Error: 
		' The error is always raised again with its number and description, so a failed Add never
		' quietly returns Nothing. A source equal to this application's title, compared without
		' case, is renamed to this method so the caller can tell where it failed.
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsPayTaxCredits.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' A numeric argument is a one-based position and a string is a key.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayTaxCredit
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Item()                                                                            *
		'                                                                                                   *
		' Description: Retrieves an item from the collection.                                           *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		Get
			'used when referencing an element in the collection
			'vntIndexKey contains either the Index or Key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
			Item = mcolPayTaxCredit.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Count()                                                                           *
		'                                                                                                   *
		' Description: Obtain the number of items in the collection.                                *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print x.Count
			Count = mcolPayTaxCredit.Count()
		End Get
	End Property
	
	''' <summary>
	''' Removing by position moves every later item down one: with three items, removing 2 leaves
	''' the old third item at position 2. An unknown key or position raises an error.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Remove()                                                                          *
		'                                                                                                   *
		' Description: Removes an item from the collection.                                             *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		mcolPayTaxCredit.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Clear()                                                                           *
		'                                                                                                   *
		' Description: Clears the collection                                                            *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 03-07-02          Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		Dim lngLoop As Integer

		' Runs from the end because each Remove shifts later items down. Counting up through three
		' items would remove positions 1 and 2, leave the old second item behind, then fail on
		' position 3. On an empty collection the loop body never runs.
		For lngLoop = mcolPayTaxCredit.Count() To 1 Step -1
			mcolPayTaxCredit.Remove(lngLoop)
		Next lngLoop
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Class_Initialize()                                                                *
		'                                                                                                   *
		' Description: Create new collection.                                                           *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		mcolPayTaxCredit = New Collection
	End Sub
	
	''' <summary>
	''' Stands in for Class_Initialize; without this call the collection stays Nothing and every
	''' member fails with a null reference.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Empties the collection and then drops it; after this, any member that touches the collection
	''' fails.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Class_Terminate()                                                                       *
		'                                                                                                   *
		' Description: Destroy collection.                                                              *
		'                                                                                                   *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		Clear()
		mcolPayTaxCredit = Nothing
	End Sub
End Class
