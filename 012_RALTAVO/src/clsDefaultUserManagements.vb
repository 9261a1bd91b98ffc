' Stores clsDefaultUserManagement objects in a Visual Basic Collection. Add creates and registers
' a new member, and Item, Count, Remove and Clear reach the same inner collection. The collection
' is created in the constructor and is cleared and dropped when the object is finalized.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagements_NET.clsDefaultUserManagements")> Public Class clsDefaultUserManagements
	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagements"
	
	'Collection Code
	Private mcolDefaultUserManagement As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDefaultUserManagement
        End Get
    End Property
	''' <summary>
	''' vstrKey is optional. With the default empty string the member is added without a key and can
	''' be reached only by position. A key already in the collection makes the add fail, and that
	''' error is raised again to the caller.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultUserManagement
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDefaultUserManagement
		objNewMember = New clsDefaultUserManagement

		If VB.Len(vstrKey) = 0 Then
			mcolDefaultUserManagement.Add(objNewMember)
		Else
			mcolDefaultUserManagement.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultUserManagements.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultUserManagement
		Get
			Item = mcolDefaultUserManagement.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultUserManagement.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultUserManagement.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDefaultUserManagement.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultUserManagement = New Collection
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultUserManagement = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
