' Keeps clsBillingRate objects in a Visual Basic Collection. Add creates a rate, files it under an
' optional key and returns it for the caller to set up. Item, Remove and Count pass their work
' through to the one-based inner collection.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsBillingRates_NET.clsBillingRates")> _
Public Class clsBillingRates

	'=======================================================================
	'clsBillingRates
	'
	'Collection class for clsBillingRate.
	'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsBillingRates"
    Private mcolBillingRate As VB.Collection

    ''' <summary>
    ''' Exposes the inner collection directly, so entries added through it skip Add and can be of
    ''' any type.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolBillingRate
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsBillingRate
        On Error GoTo ErrorHandler

        Dim lobjBillingRate As clsBillingRate

        lobjBillingRate = New clsBillingRate

        ' A key of "" or Nothing adds the rate without a key. Adding with a key that already
        ' exists raises an error, and the handler below passes it on.
        If Len(vstrKey) = 0 Then
            mcolBillingRate.Add(lobjBillingRate)
        Else
            mcolBillingRate.Add(lobjBillingRate, vstrKey)
        End If
        Add = lobjBillingRate
        lobjBillingRate = Nothing

        Exit Function
' Only errors whose Source is this assembly are relabelled "clsBillingRates.Add". Every error is
' then raised again to the caller.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsBillingRates.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' A number is read as a one-based position and a string as a key. Either one raises an error
    ''' when nothing matches.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBillingRate
        Get
            Item = mcolBillingRate.Item(vvntIndexOrKey)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolBillingRate.Count
        End Get
    End Property
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolBillingRate.Remove(vvntIndexOrKey)
    End Sub
    Public Sub Clear()
        Dim lintCount As Integer

        ' Going from Count down to 1 keeps each index pointing at an item that still exists. An
        ' empty collection makes the loop run zero times.
        For lintCount = mcolBillingRate.Count To 1 Step -1
            mcolBillingRate.Remove(lintCount)
        Next lintCount

    End Sub

	Private Sub Class_Initialize_Renamed()
		mcolBillingRate = New VB.Collection
	End Sub
	''' <summary>
	''' Builds the empty collection before any member can use it.
	''' </summary>
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolBillingRate = Nothing
	End Sub
End Class
