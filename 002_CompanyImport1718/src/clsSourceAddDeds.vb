' Keeps a list of clsSourceAddDed objects in a VB Collection that the constructor creates. Add
' builds each new item itself, so callers fill in the returned object afterwards. Item, Count,
' Remove and Clear pass straight through to that 1-based collection. Clear also runs when the
' garbage collector finalizes the wrapper.
Option Strict Off
Option Explicit On
Friend Class clsSourceAddDeds
	
	Private Const mstr_MODULE_NAME As String = "clsSourceAddDeds"
	
	''' <summary>
	''' Created in New, so it is not Nothing during normal use. CollectionObj hands out this same
	''' object, so anything added or removed through it shows up here too.
	''' </summary>
	Private mcolSourceAdditionDeduction As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceAdditionDeduction
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceAddDed
		
		'UPGRADE_NOTE: Object clsNewObj may not be destroyed until it is set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim clsNewObj As clsSourceAddDed
		
		On Error GoTo ErrorHandler
		
        clsNewObj = New clsSourceAddDed

        ' Len gives 0 for both an empty string and Nothing, so either one stores the item unkeyed
        ' and reachable only by position. A repeated key makes Collection.Add fail, and the
        ' handler passes that error on.
        If Len(vstrKey) = 0 Then
            mcolSourceAdditionDeduction.Add(clsNewObj)
        Else
            mcolSourceAdditionDeduction.Add(clsNewObj, vstrKey)
        End If

        Add = clsNewObj

LABEL_EXIT: 
        clsNewObj = Nothing
        Exit Function

ErrorHandler: 
        With Err
            ' Only errors still labelled with this assembly get the method name as their Source.
            ' Raise then throws to the caller, so a failed Add returns no object.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsSourceAddDeds.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        GoTo LABEL_EXIT

    End Function
	
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceAddDed
		Get
			' A number is read as a 1-based position and a string as a key; a position or key that
			' is not there raises an error.
			Item = mcolSourceAdditionDeduction.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolSourceAdditionDeduction.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolSourceAdditionDeduction.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lngIndex As Integer
		
		' Counts down because each removal renumbers later items. Counting up through A, B, C
		' would remove A, then C (now second), then fail on position 3.
		For lngIndex = mcolSourceAdditionDeduction.Count To 1 Step -1
			mcolSourceAdditionDeduction.Remove((lngIndex))
		Next lngIndex
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
        mcolSourceAdditionDeduction = New Collection

    End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		
		'UPGRADE_NOTE: Object mcolSourceAdditionDeduction may not be destroyed until it is set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceAdditionDeduction = Nothing
		
	End Sub
End Class
