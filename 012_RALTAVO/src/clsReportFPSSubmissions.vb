<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportFPSSubmissions")> _
Public Class clsReportFPSSubmissions
	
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
	
	Const mstr_MODULE_NAME As String = "clsReportFPSSubmissions"
	
	'------------------------------------------------------------------------------------------------------------
	
	' COLLECTION OF OBJECTS, BUILT IN VB6 AS A COLLECTION CLASS
	
	Private mcolReportFPSSubmission As Microsoft.VisualBasic.Collection
	
	'------------------------------------------------------------------------------------------------------------
	
	Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
		Get 
			' This is the live inner collection. Items added through it skip Add and fail only
			' when Item casts them.
			CollectionObj = mcolReportFPSSubmission
		End Get
	End Property
	
	''' <summary>
	''' The returned object is the one stored, so filling its properties updates the collection
	''' entry.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsReportFPSSubmission
		' ONLY USED IN INFREQUENT CIRCUMSTANCES WHERE THE COLLECTION NEEDS TO GROW INCREMENTALLY
		' IN VB6 AN OBJECT CLASS MODULE CAN'T ADD OBJECTS TO A PARENT COLLECTION CLASS MODULE
		On Error GoTo Add_Error

		Dim objThis As clsReportFPSSubmission
		objThis = New clsReportFPSSubmission
		
		' An empty or Nothing key stores the item unkeyed. A duplicate key raises an error through
		' the handler.
		If Len(vstrKey) = 0 Then
			mcolReportFPSSubmission.Add(objThis)
		Else
			mcolReportFPSSubmission.Add(objThis, vstrKey)
		End If
		
		Add = objThis
		objThis = Nothing
		Exit Function
	Add_Error: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportFPSSubmissions.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' A number is read as a 1-based position and a String as a key. Unknown keys raise an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportFPSSubmission
		Get 
			Item = CType (mcolReportFPSSubmission.Item(vvntIndexOrKey), clsReportFPSSubmission)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolReportFPSSubmission.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolReportFPSSubmission.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim loop_index As Integer
		' Removing from the end keeps the lower positions valid while the loop runs.
		For loop_index = mcolReportFPSSubmission.Count To 1 Step -1
			mcolReportFPSSubmission.Remove(loop_index)
		Next 
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
	Private Sub Class_Initialize_Renamed()
		mcolReportFPSSubmission = New Microsoft.VisualBasic.Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportFPSSubmission = Nothing
	End Sub
	''' <summary>
	''' Termination runs only from the finalizer, at an unpredictable time. Call Clear directly to
	''' empty the collection sooner.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	
End Class
