' Keeps a keyed, 1-based list of clsDefaultCompanyMonth objects in a Visual Basic Collection that
' the constructor creates and finalization empties. Callers get new members only through Add,
' which builds each element itself and hands it back so its properties can be filled in
' afterwards. Item, Count, Remove and Clear all work on the same inner collection.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyMonths_NET.clsDefaultCompanyMonths")> Public Class clsDefaultCompanyMonths
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyMonths"
	
	'Collection Code
	Private mcolDefaultCompanyMonth As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDefaultCompanyMonth
        End Get
    End Property
	''' <summary>
	''' An empty key adds the member without a key, so it can be reached only by position. A key
	''' that is already in the collection makes Collection.Add fail, and the handler raises that
	''' error again with the same number.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompanyMonth
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDefaultCompanyMonth
		objNewMember = New clsDefaultCompanyMonth

		If VB.Len(vstrKey) = 0 Then
			mcolDefaultCompanyMonth.Add(objNewMember)
		Else
			mcolDefaultCompanyMonth.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyMonths.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompanyMonth
		Get
			Item = mcolDefaultCompanyMonth.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyMonth.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyMonth.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDefaultCompanyMonth.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyMonth = New Collection
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyMonth = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
