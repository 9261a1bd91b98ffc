' Collects clsDefaultCompany objects in a Visual Basic Collection behind Add, Item, Count, Remove
' and Clear. The constructor builds the collection before any of these can run.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsDefaultCompanys_NET.clsDefaultCompanys")> Public Class clsDefaultCompanys
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanys"
	
	'Collection Code
	Private mcolDefaultCompany As Collection
	Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolDefaultCompany
        End Get
    End Property
	''' <summary>
	''' Constructs the new member itself rather than taking one in, so every element is a fresh
	''' instance. The caller fills it in through the returned reference, which still points at the
	''' stored object after the local variable is set to Nothing.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompany
		
		On Error GoTo ErrorHandler
		
		Dim objNewMember As clsDefaultCompany
		objNewMember = New clsDefaultCompany

		If VB.Len(vstrKey) = 0 Then
			mcolDefaultCompany.Add(objNewMember)
		Else
			mcolDefaultCompany.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitProc:
		Exit Function
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanys.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompany
		Get
			Item = mcolDefaultCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompany.Count
		End Get
	End Property
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = Me.Count To 1 Step -1
			mcolDefaultCompany.Remove(lngCount)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompany = New Collection
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompany = Nothing
	End Sub
	
	''' <summary>
	''' Empties and drops the collection when the garbage collector finalizes this object, not at
	''' the moment the last reference goes away. Members are therefore not released at any fixed
	''' time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
        MyBase.Finalize()
	End Sub
	
End Class
