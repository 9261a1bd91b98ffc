' Keeps clsCompanyAELetters records in one Visual Basic Collection. New creates that collection,
' and Add builds a fresh empty record and stores it under an optional string key. Item, Count,
' Remove and Clear then read or change the same collection. Positions are 1-based.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyAELetterss")> Public Class clsCompanyAELetterss

	Private Const mstr_MODULE_NAME As String = "clsCompanyAELetterss"

	Private mcolCompanyAELetters As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyAELetters
		End Get
	End Property


	''' <summary>
	''' An empty key stores the record unkeyed, so it can be reached only by position; a key already
	''' in use makes Collection.Add raise an error, which the handler re-raises.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAELetters
		
		On Error GoTo ErrHandler
		
		Dim objCompanyAELetters As clsCompanyAELetters
		
		objCompanyAELetters = New clsCompanyAELetters
		If Len(vstrKey) = 0 Then
			mcolCompanyAELetters.Add(objCompanyAELetters)
		Else
			mcolCompanyAELetters.Add(objCompanyAELetters, vstrKey)
		End If
		Add = objCompanyAELetters
		
ErrExit: 
		objCompanyAELetters = Nothing
		Exit Function
		
ErrHandler: 
        With Err
            ' Only errors whose Source is this assembly are relabelled with the method name, so
            ' errors from other components keep their own Source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyAELetterss.Add"
            .Raise(.Number, .Source, .Description)
        End With
		
	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAELetters
		Get
			Item = mcolCompanyAELetters.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyAELetters.Count()
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyAELetters.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim intLoop As Integer
		
		' Removing from the last position down keeps each index valid; counting upward would skip
		' items as later ones shift down.
		For intLoop = mcolCompanyAELetters.Count To 1 Step -1
			mcolCompanyAELetters.Remove(intLoop)
		Next 
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolCompanyAELetters = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolCompanyAELetters = Nothing
	End Sub
End Class
