' Wraps a VB Collection of clsRTILog records: Add creates each record, files it under an optional
' key and returns it for filling, while Item, Remove and Count pass through to the collection. New
' must build the collection before any other member runs.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsRTILogs")> Public Class clsRTILogs
	Private Const mstr_MODULE_NAME As String = "clsRTILogs"
	Private mcolRTILog As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolRTILog
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsRTILog
		
		On Error GoTo ErrHandler
		
		Dim lobjRTILog As clsRTILog
		
		lobjRTILog = New clsRTILog
		
		' An empty or Nothing key adds the record by position only; a key that is already present,
		' compared without regard to case, raises an error.
		If Len(vstrKey) = 0 Then
			mcolRTILog.Add (lobjRTILog)
		Else 
			mcolRTILog.Add(lobjRTILog, vstrKey)
		End If
		
		Add = lobjRTILog
		lobjRTILog = Nothing
		Exit Function
		
ErrHandler:
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsRTILogs.Add"
			.Raise(.Number)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRTILog
		Get
			Item = mcolRTILog.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolRTILog.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolRTILog.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intCount As Integer
		Dim intLoop As Integer
		
		intCount = mcolRTILog.Count
		' Counting down keeps each index valid: with 3 items it removes 3, then 2, then 1.
		For intLoop = intCount To 1 Step - 1
			mcolRTILog.Remove(intLoop)
		Next intLoop
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolRTILog = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolRTILog = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
