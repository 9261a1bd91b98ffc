Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
<Runtime.InteropServices.ProgId("clsLUBanks_NET.clsLUBanks")> Public Class clsLUBanks
	
	Private mcolLuBank As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLuBanks"
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLuBank
		End Get
	End Property

	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUBank

        On Error GoTo ErrorHandler

        Dim objAddedLUBank As New clsLUBank

        If Len(vstrKey) = 0 Then
            mcolLuBank.Add(objAddedLUBank)
        Else
            mcolLuBank.Add(objAddedLUBank, vstrKey)
        End If

        ' Returns the stored instance itself, so properties set on it show through Item.
        Add = objAddedLUBank
        objAddedLUBank = Nothing

        Exit Function

ErrorHandler:
        With Err
            ' Only errors sourced from this assembly are relabelled.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsLuBanks.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Add = Nothing

    End Function
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUBank
		Get
			' A string is a key, a number a 1-based position.
			Item = mcolLuBank.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLuBank.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolLuBank.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLuBank.Count
		
		' Removing from the end keeps lower positions from shifting; with 3 items it removes 3, 2,
		' then 1.
		Do While (lngLargestKey >= 1)
			
			mcolLuBank.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLuBank = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLuBank = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
