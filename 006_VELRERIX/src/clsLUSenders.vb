Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keyed collection of clsLUSender items over a 1-based Collection.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUSenders_NET.clsLUSenders")> Public Class clsLUSenders
	
	Private mcolLUSender As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUSenders"

	''' <summary>
	''' The live inner collection; edits made through it bypass Add.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUSender
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUSender
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUSender As New clsLUSender
		
		If Len(vstrKey) = 0 Then
			mcolLUSender.Add(objAddedLUSender)
		Else
			mcolLUSender.Add(objAddedLUSender, vstrKey)
		End If
		
		' The stored instance itself is returned.
		Add = objAddedLUSender
		objAddedLUSender = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
            ' Matches against the assembly name, case-sensitively, unlike the title check in most
            ' other lookup collections.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsLUSenders.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Add = Nothing

    End Function


    ' Method	: Item
    ' Purpose    :
    '                gets ref to a particular object
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUSender
        Get
            ' A string selects by key, a number by 1-based position; missing entries raise an
            ' error.
            Item = mcolLUSender.Item(vvntIndexOrKey)
        End Get
    End Property


    ' Method	: Count
    ' Purpose    :
    '                gets the count of the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolLUSender.Count
        End Get
    End Property


    ' Method	: Remove
    ' Purpose    :
    '                removes a particular object from the collection
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolLUSender.Remove(vvntIndexOrKey)

    End Sub

    ' Method	: Clear
    ' Purpose    :
    '                Clears out the collection
    Public Sub Clear()

        Dim lngLargestKey As Integer
        lngLargestKey = mcolLUSender.Count

        ' Descending removal, for example 3, 2, 1, always takes the current last item.
        Do While (lngLargestKey >= 1)

            mcolLUSender.Remove(lngLargestKey)
            lngLargestKey = lngLargestKey - 1
        Loop

    End Sub

    ' Method	 : Class_Initialize
    ' Purpose   : creation of the object
    Private Sub Class_Initialize_Renamed()

        mcolLUSender = New Collection

    End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUSender = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
