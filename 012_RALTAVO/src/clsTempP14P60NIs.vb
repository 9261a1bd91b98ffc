' Wraps a Collection of clsTempP14P60NI objects, built in the constructor, that callers fill
' through Add and read, count, remove or clear by 1-based index or key.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempP14P60NIs")> Public Class clsTempP14P60NIs
	

Private Const mstr_MODULE_NAME As String = "clsTempP14P60NIs"
Private mcolTempP14P60NI As Collection

Public Function Add(Optional ByVal vstrKey As String = "") As clsTempP14P60NI
	On Error GoTo ErrHandler
	
	Dim objNew As clsTempP14P60NI
	objNew = New clsTempP14P60NI
	
	' An empty key adds the item unkeyed, so it can be reached only by position; a duplicate key
	' makes Collection.Add fail into the handler.
	If VB.Len(vstrKey) = 0 Then
		mcolTempP14P60NI.Add(objNew)
	Else
		mcolTempP14P60NI.Add(objNew, vstrKey)
	End If
	
	Add = objNew
	objNew = Nothing
	
	Exit Function
	
ErrHandler: 
	With Err
		' Stamps this method as the error source and re-raises the same error number.
		If .Source <> VB.Information.TypeName(Me) & ".Add" Then
			.Source = VB.Information.TypeName(Me) & ".Add"
		End If
		.Raise(Err.Number)
	End With
End Function

Public ReadOnly Default Property Item(ByVal vvntIndexOrKey As Object) As clsTempP14P60NI
    Get
	    Item = mcolTempP14P60NI.Item(vvntIndexOrKey)
    End Get
End Property

Public ReadOnly Property Count() As Integer
    Get
	    Count = mcolTempP14P60NI.Count
    End Get
End Property

Public ReadOnly Property CollectionObj() As Collection
    Get
        ' Hands out the inner Collection itself, so changes made through it affect this wrapper.
        CollectionObj = mcolTempP14P60NI
    End Get
End Property

Public Sub Remove(ByVal vvntIndexOrKey As Object)
	mcolTempP14P60NI.Remove(vvntIndexOrKey)
End Sub

Public Sub Clear()
	' Removes the last item on each pass, so no remaining item's index shifts.
	Do While mcolTempP14P60NI.Count >= 1
		mcolTempP14P60NI.Remove(mcolTempP14P60NI.Count)
	Loop 
End Sub

Private Sub Class_Initialize_Renamed()
	mcolTempP14P60NI = New Collection
End Sub

Public Sub New()
	MyBase.New()
	Class_Initialize_Renamed()
End Sub

Private Sub Class_Terminate_Renamed()
	Call Clear()
	mcolTempP14P60NI = Nothing
End Sub
End Class
