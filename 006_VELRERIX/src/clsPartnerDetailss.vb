' Wraps a VB Collection of clsPartnerDetails records behind typed Add, Item, Remove, Count and
' Clear members, with the Collection built in the constructor. Add is the way to make a record: it
' creates it, stores it under an optional key and returns it for filling in.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsPartnerDetailss")> Public Class clsPartnerDetailss
	
	Private Const mstr_MODULE_NAME As String = "clsPartnerDetailss"


	Private mcolPartnerDetails As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPartnerDetails
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPartnerDetails
		On Error GoTo Add_Err

		Dim objPartnerDetails As clsPartnerDetails
		
		objPartnerDetails = New clsPartnerDetails
		
		If Len(vstrKey) = 0 Then
			mcolPartnerDetails.Add(objPartnerDetails)
		Else
			mcolPartnerDetails.Add(objPartnerDetails, vstrKey)
		End If
		
		Add = objPartnerDetails
		objPartnerDetails = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' The Object from the Collection is converted at run time under Option Strict Off, so the
	''' caller gets a clsPartnerDetails without a cast.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPartnerDetails
		Get
			Item = mcolPartnerDetails.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPartnerDetails.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPartnerDetails.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		
		Dim lngCounter As Integer


		' Counting down means each Remove takes the current last element, so no remaining element
		' moves to an index the loop has already passed.
		For lngCounter = mcolPartnerDetails.Count To 1 Step -1
			mcolPartnerDetails.Remove(lngCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolPartnerDetails = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
        Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolPartnerDetails = Nothing
	End Sub

End Class
