' Keeps an ordered set of clsP38A objects in a VB Collection, with an optional string key for
' each, and gives callers typed access to it. Add creates each member itself, and callers fill in
' the returned object afterwards. Item, Remove and Count address members by 1-based position or by
' string key, and Clear empties the set.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsP38As_NET.clsP38As")> Public Class clsP38As
	
	
	Private Const mstr_MODULE_NAME As String = "clsP38As"
	
	Private mcolP38A As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP38A
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsP38A
		
		On Error GoTo ErrorHandler
		
		Dim pobjNewMember As clsP38A
		pobjNewMember = New clsP38A
		
		If Len(vstrKey) = 0 Then
			mcolP38A.Add(pobjNewMember)
		Else
			mcolP38A.Add(pobjNewMember, vstrKey)
		End If
		
		Add = pobjNewMember
		pobjNewMember = Nothing
		Exit Function
		
ErrorHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsP38As.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP38A
		Get
			Item = mcolP38A.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolP38A.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP38A.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim pintLoop As Integer
		
		' Removes from the last position down, because each removal shifts later items left. With
		' 3 items this removes 3, 2, 1; counting up would reach a position that no longer exists.
		For pintLoop = mcolP38A.Count To 1 Step -1
			Call mcolP38A.Remove(pintLoop)
		Next pintLoop
		
	End Sub


    Private Sub Class_Initialize_Renamed()

        mcolP38A = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()

        Call Clear()
        mcolP38A = Nothing

    End Sub
End Class
