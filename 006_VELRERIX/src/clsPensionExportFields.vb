''' <summary>
''' Keyed, one-based collection of clsPensionExportField objects wrapping a Microsoft.VisualBasic
''' Collection. COM clients create it by this ProgId string, so changing it breaks callers that use
''' the current name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportFields")> Public Class clsPensionExportFields
	
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportFields"
	
	
	
	''' <summary>
	''' Created by the constructor through Class_Initialize_Renamed; every member below assumes it
	''' is set.
	''' </summary>
	Private mcolPensionExportField As Collection
	''' <summary>
	''' Returns the inner collection itself, not a copy, so changes made through it show up in
	''' Count, Item and Remove here. An entry added there that is not a clsPensionExportField makes
	''' Item fail when it is read.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionExportField
		End Get
	End Property
	
	
	''' <summary>
	''' Creates an empty clsPensionExportField, stores it and returns it for the caller to fill in.
	''' With no key it is reachable only by position. A duplicate key raises an error and nothing is
	''' added.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportField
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
		
		Dim objNewMember As clsPensionExportField
		objNewMember = New clsPensionExportField
		' Len is also 0 for Nothing, so a Nothing key is stored without a key.
		If Len(vstrKey) = 0 Then
			mcolPensionExportField.Add(objNewMember)
		Else
			mcolPensionExportField.Add(objNewMember, vstrKey)
		End If
		'return the object created
		Add = objNewMember
		' Only the local reference is cleared; the collection and the caller keep the object.
		objNewMember = Nothing
		Exit Function

Add_Error: 
		' The error is always raised again with its original number and description. The source is
		' renamed only when it exactly matches the assembly name; this comparison is
		' case-sensitive.
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPensionExportFields.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' A numeric argument is a one-based position and a string is a key.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportField
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Item()                                                                            *
		' Description: Retrieves an item from the collection.                                           *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
        'used when referencing an element in the collection
        'vntIndexKey contains either the Index or Key to the collection,
        'this is why it is declared as a Variant
        'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
        Get
            ' An unknown key or a position outside 1 to Count raises an error; Nothing is never
            ' returned.
            Item = mcolPensionExportField.Item(vvntIndexOrKey)
        End Get
	End Property

	Public ReadOnly Property Count() As Integer
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Count()                                                                           *
		' Description: Obtain the number of items in the collection.                                *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
        'used when retrieving the number of elements in the
        'collection. Syntax: Debug.Print x.Count
        Get
            Count = mcolPensionExportField.Count()
        End Get
	End Property

	''' <summary>
	''' Removing by position shifts every later item down one: with three items, removing 2 moves
	''' the old third item to position 2. An unknown key or position raises an error.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Remove()                                                                          *
		' Description: Removes an item from the collection.                                             *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
        mcolPensionExportField.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        '----------------------------------------------------------------------------------------------------*
        ' Procedure Name: Clear()                                                                           *
        ' Description: Clears the collection                                                            *
        ' Change history                                                                                    *
        ' Date      By      Reason                                                                          *
        ' 03-07-02          Initial Write.                                                                 *
        '----------------------------------------------------------------------------------------------------*
        Dim lngLoop As Integer

        ' Counts down because each Remove shifts later items. Going up through three items would
        ' remove 1 and 2, leave the old second item, then fail on 3. With no items the loop does
        ' not run.
        For lngLoop = mcolPensionExportField.Count() To 1 Step -1
            mcolPensionExportField.Remove(lngLoop)
        Next lngLoop
    End Sub

    Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Class_Initialize()                                                                *
		' Description: Create new collection.                                                           *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		mcolPensionExportField = New Collection
	End Sub
	
	''' <summary>
	''' Replaces Class_Initialize; without this call the collection is Nothing and every member
	''' fails.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Empties and then drops the collection; any member used after this fails with a null
	''' reference.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------------------*
		' Procedure Name: Class_Terminate()                                                                       *
		' Description: Destroy collection.                                                              *
		' Change history                                                                                    *
		' Date      By      Reason                                                                          *
		' 14-07-2003        Initial Write.                                                                 *
		'----------------------------------------------------------------------------------------------------*
		Clear()
		mcolPensionExportField = Nothing
	End Sub
End Class
