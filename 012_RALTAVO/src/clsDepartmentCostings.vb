' Keeps clsDepartmentCosting objects in a Visual Basic Collection created by the constructor.
' Entries can be added one at a time with Add and read back by 1-based position or by key.
' CollectionObj returns the inner collection itself, so additions or removals made through it also
' change Count and Item here.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDepartmentCostings_NET.clsDepartmentCostings")> Public Class clsDepartmentCostings
	Private Const mstr_MODULE_NAME As String = "clsDepartmentCostings"
	
	'Collection Code
	Private mcolDepartmentCosting As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDepartmentCosting
        End Get
    End Property
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDepartmentCosting
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDepartmentCosting
		objNewMember = New clsDepartmentCosting

		If VB.Len(vstrKey) = 0 Then
			mcolDepartmentCosting.Add(objNewMember)
		Else
			mcolDepartmentCosting.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDepartmentCostings.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDepartmentCosting
		Get
			Item = mcolDepartmentCosting.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDepartmentCosting.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDepartmentCosting.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDepartmentCosting.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDepartmentCosting = New Collection
	End Sub
	
	''' <summary>
	''' The constructor must create the collection before any other member is used. Without it, Add,
	''' Item, Count and Clear would fail on a Nothing reference.
	''' </summary>
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Clear runs before the reference is dropped, removing each member from the last position down
	''' to the first.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDepartmentCosting = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
