' Keeps clsUserReportPrinter objects in a VB Collection that the constructor creates, indexed from
' 1 and optionally by string key. Add builds each new member itself and returns it for the caller
' to fill in. Item, Remove and Count pass straight through to the collection. CollectionObj
' returns that same collection object, so changes made through it show up here too.
Option Strict Off
Option Explicit On
Public Class clsUserReportPrinters
	
	Private Const mstr_MODULE_NAME As String = "clsUserReportPrinters"
	
	Private mcolUserReportPrinters As Collection
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			CollectionObj = mcolUserReportPrinters
			
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserReportPrinter
		
		On Error GoTo ErrHandler
		
		Dim pobjNewMember As New clsUserReportPrinter
		
		
		' An empty key stores the member by position only, so it can then be reached only by
		' index; a key already in the collection makes this Add fail and jumps to ErrHandler.
		If Len(vstrKey) = 0 Then
			Call mcolUserReportPrinters.Add(pobjNewMember)
		Else
			Call mcolUserReportPrinters.Add(pobjNewMember, vstrKey)
		End If
		
		' return the object created
		Add = pobjNewMember
		pobjNewMember = Nothing
		
ExitProc: 
		Exit Function

ErrHandler: 
		With Err()
			' Errors raised inside this assembly are relabelled with this method's name, and
			' errors from elsewhere keep their own source; either way the error goes back to the
			' caller with the same number and description.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsUserReportPrinters.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserReportPrinter
		Get
			
			' Takes a 1-based Integer index or a String key; if "A" was the first key added,
			' Item(1) and Item("A") return the same member.
			Item = mcolUserReportPrinters.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolUserReportPrinters.Count
			
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		Call mcolUserReportPrinters.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lngCount As Integer
		
		' Removing from the last index down keeps the lower indexes valid; counting up would shift
		' the remaining members down after each removal and run past the end.
		For	lngCount = mcolUserReportPrinters.Count To 1 Step -1
			Call mcolUserReportPrinters.Remove(lngCount)
		Next lngCount
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolUserReportPrinters = New Collection
		
	End Sub
	
	Public Sub New()
		
		MyBase.New()
		Class_Initialize_Renamed()
		
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Me.Clear()
		
		mcolUserReportPrinters = Nothing
		
	End Sub
End Class
