' Manages a keyed list of clsCompanyAutomatedReport records in a Visual Basic Collection created
' by New. Add creates an empty record, stores it and hands it back for the caller to fill. Item
' looks records up by 1-based position or string key, and Remove and Clear take them out.
' CollectionObj exposes the same underlying collection.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyAutomatedReports")> Public Class clsCompanyAutomatedReports

	Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReports"

	Private mcolCompanyAutomatedReport As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyAutomatedReport
		End Get
	End Property


	''' <summary>
	''' Callers set the report's properties on the returned object after Add; the stored item and
	''' the returned one are the same reference.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAutomatedReport
		
		On Error GoTo ErrHandler
		
		Dim objCompanyAutomatedReport As clsCompanyAutomatedReport
		
		objCompanyAutomatedReport = New clsCompanyAutomatedReport
		If Len(vstrKey) = 0 Then
			' With no key the record is appended unkeyed, so only its position finds it later.
			mcolCompanyAutomatedReport.Add(objCompanyAutomatedReport)
		Else
			mcolCompanyAutomatedReport.Add(objCompanyAutomatedReport, vstrKey)
		End If
		Add = objCompanyAutomatedReport
		
ErrExit: 
		' Clearing the local reference does not affect the result, because Add already holds the
		' same object reference.
		objCompanyAutomatedReport = Nothing
		Exit Function
		
ErrHandler: 
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyAutomatedReports.Add"
            .Raise(.Number, .Source, .Description)
        End With
		
	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAutomatedReport
		Get
			Item = mcolCompanyAutomatedReport.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyAutomatedReport.Count()
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyAutomatedReport.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim intLoop As Integer
		
		' Works backwards from Count to 1, so on an empty collection the loop body never runs.
		For intLoop = mcolCompanyAutomatedReport.Count To 1 Step -1
			mcolCompanyAutomatedReport.Remove(intLoop)
		Next 
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolCompanyAutomatedReport = New Collection
	End Sub

	''' <summary>
	''' New must create the collection first; without it every other member would fail on a Nothing
	''' reference.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolCompanyAutomatedReport = Nothing
	End Sub
End Class
