' Stores clsCompanyExtension records in a Visual Basic Collection. New creates the collection, and
' Add creates an empty record under an optional unique key and returns it to be filled. Item,
' Count, Remove and Clear work on that same collection by 1-based position or key.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyExtensions")> Public Class clsCompanyExtensions

	Private Const mstr_MODULE_NAME As String = "clsCompanyExtensions"

	Private mcolCompanyExtension As Collection

	''' <summary>
	''' Returns the internal collection itself, so anything added or removed through it bypasses Add
	''' and changes this wrapper's contents.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyExtension
		End Get
	End Property


	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyExtension
		
		On Error GoTo ErrHandler
		
		Dim objCompanyExtension As clsCompanyExtension
		
		objCompanyExtension = New clsCompanyExtension
		If Len(vstrKey) = 0 Then
			mcolCompanyExtension.Add(objCompanyExtension)
		Else
			' Collection keys must be unique; a second Add with the same key raises an error
			' instead of replacing the first record.
			mcolCompanyExtension.Add(objCompanyExtension, vstrKey)
		End If
		Add = objCompanyExtension
		
ErrExit: 
		objCompanyExtension = Nothing
		Exit Function
		
ErrHandler: 
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyExtensions.Add"
            .Raise(.Number, .Source, .Description)
        End With
		
	End Function

	''' <summary>
	''' As the default property, it lets callers write list(1) or list("key"). An unknown key or an
	''' index outside 1 to Count raises an error here.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyExtension
		Get
			Item = mcolCompanyExtension.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyExtension.Count()
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyExtension.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim intLoop As Integer
		
		For intLoop = mcolCompanyExtension.Count To 1 Step -1
			mcolCompanyExtension.Remove(intLoop)
		Next 
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolCompanyExtension = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	''' <summary>
	''' Empties the collection and then drops the reference, after which any member that uses the
	''' collection would fail.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolCompanyExtension = Nothing
	End Sub
End Class
