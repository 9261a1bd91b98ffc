<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportEPSPayrollStatuss")> _
Public Class clsReportEPSPayrollStatuss
	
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
	
	Const mstr_MODULE_NAME As String = "clsReportEPSPayrollStatuss"
	
	'------------------------------------------------------------------------------------------------------------
	
	' COLLECTION OF OBJECTS, BUILT IN VB6 AS A COLLECTION CLASS
	
	Private mcolReportEPSPayrollStatus As Microsoft.VisualBasic.Collection
	
	'------------------------------------------------------------------------------------------------------------
	
	Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
		Get 
			CollectionObj = mcolReportEPSPayrollStatus
		End Get
	End Property
	
	''' <summary>
	''' The returned object is the stored one, so setting its properties fills the collection entry
	''' directly.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsReportEPSPayrollStatus
		' ONLY USED IN INFREQUENT CIRCUMSTANCES WHERE THE COLLECTION NEEDS TO GROW INCREMENTALLY
		' IN VB6 AN OBJECT CLASS MODULE CAN'T ADD OBJECTS TO A PARENT COLLECTION CLASS MODULE
		On Error GoTo Add_Error

		Dim objThis As clsReportEPSPayrollStatus
		objThis = New clsReportEPSPayrollStatus
		
		' An empty or Nothing key adds the item unkeyed. A duplicate key fails in Collection.Add
		' and is re-raised below.
		If Len(vstrKey) = 0 Then
			mcolReportEPSPayrollStatus.Add(objThis)
		Else
			mcolReportEPSPayrollStatus.Add(objThis, vstrKey)
		End If
		
		Add = objThis
		objThis = Nothing
		Exit Function
	Add_Error: 
		With Err
			' Only a generic assembly-level source is renamed. The number and description are
			' kept.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportEPSPayrollStatuss.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Positions start at 1. A String is looked up as a key, so numeric keys must be passed as
	''' text.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportEPSPayrollStatus
		Get 
			Item = CType (mcolReportEPSPayrollStatus.Item(vvntIndexOrKey), clsReportEPSPayrollStatus)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolReportEPSPayrollStatus.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolReportEPSPayrollStatus.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim loop_index As Integer
		' Removing from the end keeps the remaining positions valid. Counting upward would skip
		' items.
		For loop_index = mcolReportEPSPayrollStatus.Count To 1 Step -1
			mcolReportEPSPayrollStatus.Remove(loop_index)
		Next 
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
	Private Sub Class_Initialize_Renamed()
		mcolReportEPSPayrollStatus = New Microsoft.VisualBasic.Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportEPSPayrollStatus = Nothing
	End Sub
	''' <summary>
	''' This runs only on finalization, at no fixed time. Call Clear directly when the entries must
	''' go at once.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
End Class
