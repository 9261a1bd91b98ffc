<System.Runtime.InteropServices.ProgId("clsReportImportAnomalys_NET.clsReportImportAnomalys")> _
Public Class clsReportImportAnomalys
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.4.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'	For NOT APPLICABLE ↑↑↑A UID is required
	'	For APPLICABLE ↓↓↓A PK & the FK to company are required
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportImportAnomalys"
	
	'------------------------------------------------------------------------------------------------------------
	
	' COLLECTION OF OBJECTS, BUILT IN VB6 AS A COLLECTION CLASS
	
	Private mcolReportImportAnomaly As Microsoft.VisualBasic.Collection
	
	'------------------------------------------------------------------------------------------------------------
	
	Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
		Get 
			' This is the live inner collection. Items added through it bypass Add and fail only
			' when Item casts them.
			CollectionObj = mcolReportImportAnomaly
		End Get
	End Property
	
	''' <summary>
	''' The object returned is the one stored, so setting its properties fills the entry.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsReportImportAnomaly
		' ONLY USED IN INFREQUENT CIRCUMSTANCES WHERE THE COLLECTION NEEDS TO GROW INCREMENTALLY
		' IN VB6 AN OBJECT CLASS MODULE CAN'T ADD OBJECTS TO A PARENT COLLECTION CLASS MODULE
		On Error GoTo Add_Error

		Dim objThis As clsReportImportAnomaly
		objThis = New clsReportImportAnomaly
		
		' An empty or Nothing key adds the item unkeyed. A duplicate key raises an error through
		' the handler.
		If Len(vstrKey) = 0 Then
			mcolReportImportAnomaly.Add(objThis)
		Else
			mcolReportImportAnomaly.Add(objThis, vstrKey)
		End If
		
		Add = objThis
		objThis = Nothing
		Exit Function
	Add_Error: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportImportAnomalys.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' A String is a key and a number is a 1-based position. A missing key or index raises an
	''' error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportImportAnomaly
		Get 
			Item = CType (mcolReportImportAnomaly.Item(vvntIndexOrKey), clsReportImportAnomaly)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolReportImportAnomaly.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolReportImportAnomaly.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim loop_index As Integer
		' Removing from the last position down keeps the earlier positions stable.
		For loop_index = mcolReportImportAnomaly.Count To 1 Step -1
			mcolReportImportAnomaly.Remove(loop_index)
		Next 
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
	Private Sub Class_Initialize_Renamed()
		mcolReportImportAnomaly = New Microsoft.VisualBasic.Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportImportAnomaly = Nothing
	End Sub
	''' <summary>
	''' This runs only when the object is finalized, so call Clear directly when the entries must be
	''' released at once.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
End Class
