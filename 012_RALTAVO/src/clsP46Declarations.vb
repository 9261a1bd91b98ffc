' Wraps a VB Collection of clsP46Declaration objects, giving typed creation, lookup, removal and
' counting by 1-based position or by string key. Add builds the new member, stores it and returns
' it for the caller to fill. CollectionObj returns the inner Collection itself, so changes made
' through it show up here too.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsP46Declarations_NET.clsP46Declarations")> Public Class clsP46Declarations
	
	
	Private Const mstr_MODULE_NAME As String = "clsP46Declarations"
	
	Private mcolP46Declaration As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP46Declaration
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsP46Declaration
		
		On Error GoTo ErrorHandler
		
		Dim pobjNewMember As clsP46Declaration
		pobjNewMember = New clsP46Declaration
		
		If Len(vstrKey) = 0 Then
			mcolP46Declaration.Add(pobjNewMember)
		Else
			mcolP46Declaration.Add(pobjNewMember, vstrKey)
		End If
		
		Add = pobjNewMember
		pobjNewMember = Nothing
		Exit Function
		
ErrorHandler: 
		With Err
			' Only an error whose source is still just the assembly name is relabelled to this
			' method, so a caller can see where a duplicate key or other Collection failure arose.
			' A source set elsewhere passes through unchanged, and Raise rethrows in both cases.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsP46Declarations.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP46Declaration
		Get
			Item = mcolP46Declaration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolP46Declaration.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP46Declaration.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim pintLoop As Integer
		
		For pintLoop = mcolP46Declaration.Count To 1 Step -1
			Call mcolP46Declaration.Remove(pintLoop)
		Next pintLoop
		
	End Sub


    Private Sub Class_Initialize_Renamed()

        mcolP46Declaration = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()

        Call Clear()
        mcolP46Declaration = Nothing

    End Sub
End Class
