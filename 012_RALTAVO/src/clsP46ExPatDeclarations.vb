' Stores clsP46ExPatDeclaration objects in a private VB Collection and exposes them through typed
' members that address items by 1-based position or by string key. A member exists only after Add
' has created and stored it. A missing key or an out-of-range position passed to the lookup or
' removal members raises the Collection's own error.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsP46ExPatDeclarations_NET.clsP46ExPatDeclarations")> Public Class clsP46ExPatDeclarations
	
	
	Private Const mstr_MODULE_NAME As String = "clsP46ExPatDeclarations"
	
	Private mcolP46ExPatDeclaration As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP46ExPatDeclaration
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsP46ExPatDeclaration
		
		On Error GoTo ErrorHandler
		
		Dim pobjNewMember As clsP46ExPatDeclaration
		pobjNewMember = New clsP46ExPatDeclaration
		
		' An empty key stores the member without a key, so it can be reached only by position. A
		' key already in use makes the Collection raise an error, and the handler below rethrows
		' it, so no member is returned.
		If Len(vstrKey) = 0 Then
			mcolP46ExPatDeclaration.Add(pobjNewMember)
		Else
			mcolP46ExPatDeclaration.Add(pobjNewMember, vstrKey)
		End If
		
		Add = pobjNewMember
		pobjNewMember = Nothing
		Exit Function
		
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsP46ExPatDeclarations.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP46ExPatDeclaration
		Get
			Item = mcolP46ExPatDeclaration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolP46ExPatDeclaration.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP46ExPatDeclaration.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim pintLoop As Integer
		
		For pintLoop = mcolP46ExPatDeclaration.Count To 1 Step -1
			Call mcolP46ExPatDeclaration.Remove(pintLoop)
		Next pintLoop
		
	End Sub


    Private Sub Class_Initialize_Renamed()

        mcolP46ExPatDeclaration = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()

        Call Clear()
        mcolP46ExPatDeclaration = Nothing

    End Sub
End Class
