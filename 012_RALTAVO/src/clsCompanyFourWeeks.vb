' Wraps a Visual Basic Collection holding clsCompanyFourWeek records. New creates the collection,
' and Add makes each new record, optionally keyed by a unique string, and returns it for the
' caller to fill in. Item, Count, Remove and Clear all act on that single collection by 1-based
' position or key.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsCompanyFourWeeks_NET.clsCompanyFourWeeks")> Public Class clsCompanyFourWeeks

	Private Const mstr_MODULE_NAME As String = "clsCompanyFourWeeks"

	Private mcolCompanyFourWeek As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyFourWeek
		End Get
	End Property


	''' <summary>
	''' Add is the only member here that creates records; a duplicate key raises an error that the
	''' handler passes on with this method's name as Source.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyFourWeek
		
		On Error GoTo ErrHandler
		
		Dim objCompanyFourWeek As clsCompanyFourWeek
		
		objCompanyFourWeek = New clsCompanyFourWeek
		If Len(vstrKey) = 0 Then
			mcolCompanyFourWeek.Add(objCompanyFourWeek)
		Else
			mcolCompanyFourWeek.Add(objCompanyFourWeek, vstrKey)
		End If
		Add = objCompanyFourWeek
		
ErrExit: 
		objCompanyFourWeek = Nothing
		Exit Function
		
ErrHandler: 
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyFourWeeks.Add"
            .Raise(.Number, .Source, .Description)
        End With
		
	End Function

	''' <summary>
	''' With Option Strict Off, the Object from the collection converts implicitly to
	''' clsCompanyFourWeek, and that conversion fails at run time if something of another type was
	''' added through CollectionObj.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyFourWeek
		Get
			Item = mcolCompanyFourWeek.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyFourWeek.Count()
		End Get
	End Property

	''' <summary>
	''' Removing by position shifts later items down by one, so a saved index can point to a
	''' different record afterwards; a missing key or index raises an error with no handler here.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyFourWeek.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim intLoop As Integer
		
		For intLoop = mcolCompanyFourWeek.Count To 1 Step -1
			mcolCompanyFourWeek.Remove(intLoop)
		Next 
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolCompanyFourWeek = New Collection
	End Sub

	''' <summary>
	''' Creating the collection here guarantees Add, Count and Item always have a collection to work
	''' on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolCompanyFourWeek = Nothing
	End Sub
End Class
