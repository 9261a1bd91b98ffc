Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Microsoft.VisualBasic.Collection, so indexes start at 1 and keys are strings.
''' </summary>
Friend Class clsMigrateCompanys
	'
	'Purpose : This class holds a collection of migrate company objects
	'
	'Uses : clsMigrateCompany
	'       frmSelectCompany
	
	'Variables
	
	Private Const mstr_MODULE_NAME As String = "clsMigrateCompanys"
	
	Private mcolMigrateCompany As Microsoft.VisualBasic.Collection
	
	'Properties
	
	Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
		Get
			' Returns the inner collection itself. Adding or removing through it bypasses Add and
			' Remove.
			CollectionObj = mcolMigrateCompany
		End Get
	End Property
	
	'Methods
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsMigrateCompany
		Dim objNewMember As clsMigrateCompany
		
		On Error GoTo ErrStage
		
		'add method
		objNewMember = New clsMigrateCompany
		
		' An empty key adds the entry without a key, so it can only be reached by index.
		If Len(vstrKey) = 0 Then
			mcolMigrateCompany.Add(objNewMember)
		Else
			' A key already in the collection raises an error. The handler re-raises it, and no
			' entry is added or returned.
			mcolMigrateCompany.Add(objNewMember, vstrKey)
		End If
		
		'return reference to newly created object
		Add = objNewMember
		' Clears only the local variable. The returned reference and the collection entry still
		' point to the object.
		objNewMember = Nothing
		Exit Function
		
ErrStage: 
		
		With Err
			' Errors raised under the application's own title are relabelled with this method
			' name. Errors from other components keep their original source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsMigrateCompanys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' A missing key or an index outside 1 to Count raises an error rather than returning Nothing.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsMigrateCompany
		Get
			'Return the required object
			Item = CType(mcolMigrateCompany.Item(vvntIndexOrKey), clsMigrateCompany)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			'Returns the number of objects in the collection
			Count = mcolMigrateCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'remove object from the collection
		mcolMigrateCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngIndex As Integer
		'remove all objects from the collection
		For lngIndex = mcolMigrateCompany.Count To 1 Step -1
			mcolMigrateCompany.Remove(lngIndex)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolMigrateCompany = New Microsoft.VisualBasic.Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolMigrateCompany = Nothing
		
	End Sub
	''' <summary>
	''' Runs only when the garbage collector finalizes the object, not at a predictable point.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
