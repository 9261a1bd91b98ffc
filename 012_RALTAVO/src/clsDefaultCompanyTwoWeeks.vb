' Wraps a Visual Basic Collection of clsDefaultCompanyTwoWeek objects, created by the constructor.
' Callers create members with Add and read them back by 1-based position or by the key given to
' Add. Remove, Count and Clear act on the same inner collection. CollectionObj hands that
' collection out directly, so changes made through it show up here too.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyTwoWeeks_NET.clsDefaultCompanyTwoWeeks")> Public Class clsDefaultCompanyTwoWeeks
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyTwoWeeks"
	
	'Collection Code
	Private mcolDefaultCompanyTwoWeek As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDefaultCompanyTwoWeek
        End Get
    End Property
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompanyTwoWeek
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDefaultCompanyTwoWeek
		objNewMember = New clsDefaultCompanyTwoWeek

		If VB.Len(vstrKey) = 0 Then
			mcolDefaultCompanyTwoWeek.Add(objNewMember)
		Else
			mcolDefaultCompanyTwoWeek.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyTwoWeeks.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompanyTwoWeek
		Get
			Item = mcolDefaultCompanyTwoWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyTwoWeek.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyTwoWeek.Remove(vvntIndexOrKey)
	End Sub
	
	''' <summary>
	''' Removing from the highest position down keeps each remaining index valid. With 3 members it
	''' removes 3, then 2, then 1. Going upwards would ask for position 3 after two removals had
	''' left only one member.
	''' </summary>
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDefaultCompanyTwoWeek.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyTwoWeek = New Collection
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyTwoWeek = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
