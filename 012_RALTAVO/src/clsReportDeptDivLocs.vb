''' <summary>
''' A keyed, 1-based wrapper around a VB Collection of clsReportDeptDivLoc. Count is zero when it is
''' empty.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLocs_NET.clsReportDeptDivLocs")> _
Public Class clsReportDeptDivLocs
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.3.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'	For NOT APPLICABLE ↑↑↑A UID is required
	'	For APPLICABLE ↓↓↓A PK & the FK to company are required
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportDeptDivLocs"
	
	'------------------------------------------------------------------------------------------------------------
	
	' COLLECTION OF OBJECTS, BUILT IN VB6 AS A COLLECTION CLASS
	
	Private mcolReportDeptDivLoc As Microsoft.VisualBasic.Collection
	
	'------------------------------------------------------------------------------------------------------------
	
	Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
		Get 
			' This returns the live inner collection. Items added through it bypass Add and only
			' fail when Item casts them.
			CollectionObj = mcolReportDeptDivLoc
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsReportDeptDivLoc
		' ONLY USED IN INFREQUENT CIRCUMSTANCES WHERE THE COLLECTION NEEDS TO GROW INCREMENTALLY
		' IN VB6 AN OBJECT CLASS MODULE CAN'T ADD OBJECTS TO A PARENT COLLECTION CLASS MODULE
		On Error GoTo Add_Error

		Dim objThis As clsReportDeptDivLoc
		objThis = New clsReportDeptDivLoc
		
		' An empty or Nothing key stores the item unkeyed, so it can only be reached by position.
		' A duplicate key raises an error.
		If Len(vstrKey) = 0 Then
			mcolReportDeptDivLoc.Add(objThis)
		Else
			mcolReportDeptDivLoc.Add(objThis, vstrKey)
		End If
		
		Add = objThis
		objThis = Nothing
		Exit Function
	Add_Error: 
		With Err
			' Only a generic assembly-level source is replaced. The error number and description
			' pass through unchanged.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportDeptDivLocs.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' A String is read as a key and a number as a 1-based position. A missing key or index raises
	''' an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportDeptDivLoc
		Get 
			Item = CType (mcolReportDeptDivLoc.Item(vvntIndexOrKey), clsReportDeptDivLoc)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolReportDeptDivLoc.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolReportDeptDivLoc.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim loop_index As Integer
		' Removing from the end keeps the lower positions valid. An ascending loop would skip
		' items.
		For loop_index = mcolReportDeptDivLoc.Count To 1 Step -1
			mcolReportDeptDivLoc.Remove(loop_index)
		Next 
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
	Private Sub Class_Initialize_Renamed()
		mcolReportDeptDivLoc = New Microsoft.VisualBasic.Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportDeptDivLoc = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
End Class
