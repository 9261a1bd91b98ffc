' Keeps clsDefaultCompanyWeek objects in a Visual Basic Collection that lasts as long as this
' object. The constructor creates it, Add, Item, Remove and Count use it, and finalization clears
' it. Members are reached either by 1-based position or by the string key given to Add.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyWeeks_NET.clsDefaultCompanyWeeks")> Public Class clsDefaultCompanyWeeks
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyWeeks"
	
	'Collection Code
	Private mcolDefaultCompanyWeek As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDefaultCompanyWeek
        End Get
    End Property
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompanyWeek
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDefaultCompanyWeek
		objNewMember = New clsDefaultCompanyWeek

		If VB.Len(vstrKey) = 0 Then
			mcolDefaultCompanyWeek.Add(objNewMember)
		Else
			mcolDefaultCompanyWeek.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyWeeks.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Takes either an Integer position starting at 1 or a key string, and a missing key or
	''' out-of-range position raises an error from the collection. With Option Strict off, the
	''' returned Object is converted to clsDefaultCompanyWeek through late binding.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompanyWeek
		Get
			Item = mcolDefaultCompanyWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyWeek.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyWeek.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDefaultCompanyWeek.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyWeek = New Collection
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyWeek = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
