' Wraps a Visual Basic Collection of clsCISMonthlyReturn objects. Add makes a new return, stores
' it under an optional unique key and returns it so the caller can set its flags. Item, Remove and
' Count defer to the inner collection, which numbers items from 1.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsCISMonthlyReturns_NET.clsCISMonthlyReturns")> _
Public Class clsCISMonthlyReturns

	'=======================================================================
	'clsCISMonthlyReturns
	'
	'Collection class for clsCISMonthlyReturn.
	'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsCISMonthlyReturns"
    Private mcolCISMonthlyReturn As VB.Collection

    ''' <summary>
    ''' Returns the live inner collection, so any change a caller makes through it also affects this
    ''' wrapper.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolCISMonthlyReturn
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsCISMonthlyReturn
        On Error GoTo ErrorHandler

        Dim lobjCISMonthlyReturn As clsCISMonthlyReturn

        lobjCISMonthlyReturn = New clsCISMonthlyReturn

        ' When the key is empty or Nothing, the item goes in without a key. A repeated key fails
        ' in Collection.Add and jumps to ErrorHandler.
        If Len(vstrKey) = 0 Then
            mcolCISMonthlyReturn.Add(lobjCISMonthlyReturn)
        Else
            mcolCISMonthlyReturn.Add(lobjCISMonthlyReturn, vstrKey)
        End If
        Add = lobjCISMonthlyReturn
        lobjCISMonthlyReturn = Nothing

        Exit Function
' If the error came from this assembly, its Source becomes "clsCISMonthlyReturns.Add". The
' original number and description are then raised again.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsCISMonthlyReturns.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	''' <summary>
	''' Accepts a position starting at 1 or a string key. An unknown key or a bad position raises an
	''' error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCISMonthlyReturn
		Get
            Item = mcolCISMonthlyReturn.Item(vvntIndexOrKey)
		End Get
	End Property
	Public ReadOnly Property Count() As Integer
		Get
            Count = mcolCISMonthlyReturn.Count
		End Get
	End Property
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCISMonthlyReturn.Remove(vvntIndexOrKey)
    End Sub
	Public Sub Clear()
		Dim lintCount As Integer
		
        ' Removing from the last item back keeps the remaining indexes stable. For 2 items it
        ' removes index 2 and then index 1.
        For lintCount = mcolCISMonthlyReturn.Count To 1 Step -1
            mcolCISMonthlyReturn.Remove(lintCount)
        Next lintCount

    End Sub

	Private Sub Class_Initialize_Renamed()
		mcolCISMonthlyReturn = New VB.Collection
	End Sub
	''' <summary>
	''' The collection is created here, so Add, Item, Count and Clear work on a new instance right
	''' away.
	''' </summary>
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolCISMonthlyReturn = Nothing
		
	End Sub
End Class
