Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsPrinterReports_NET.clsPrinterReports")> Public Class clsPrinterReports

	Private Const mstr_MODULE_NAME As String = "clsPrinterReports"

	''' <summary>
	''' A 1-based Microsoft.VisualBasic.Collection. Keys are optional, unique and matched without
	''' regard to case.
	''' </summary>
	Private mcolPrinterReport As Collection

	''' <summary>
	''' Returns the internal collection itself. Anything added through it is not checked to be
	''' clsPrinterReport.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'*********************************************************************************************
			'* Property:     CollectionObj (Read Only) (Protected)
			'* Description:  Provide a handle on our collection object
			'*				  (When inheriting, use CType(...) to return as your specific type)
			'*********************************************************************************************
			CollectionObj = mcolPrinterReport
		End Get
	End Property

	''' <summary>
	''' Hands back the instance it stored, so the caller sets the offsets on the collection's own
	''' member.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinterReport
		'*********************************************************************************************
		'* Description: Add a new object to the collection
		'*********************************************************************************************

		Dim objNewMember As clsPrinterReport

		On Error GoTo ErrLabel

		objNewMember = New clsPrinterReport

		' With an empty or Nothing key, the item is reachable only by position.
		If Len(vstrKey) = 0 Then
			mcolPrinterReport.Add(objNewMember)
		Else
			' A key already present, differing or not in case, raises an error and nothing is
			' added.
			mcolPrinterReport.Add(objNewMember, vstrKey)
		End If

		Add = objNewMember
		objNewMember = Nothing

		Exit Function
ErrLabel:
		With Err
			' Only a Source equal to this assembly's name is replaced with this method's name.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPrinterReports.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		Add = Nothing
		Exit Function
	End Function

	''' <summary>
	''' A number selects a 1-based position and a String a key, so Item(1) and Item("1") differ.
	''' Unknown keys raise an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinterReport
		Get
			'*********************************************************************************************
			'* Property:     Item (Read Only) (Public)
			'* Description:  Retrieve the indexed setting from the collection
			'*********************************************************************************************
			Item = mcolPrinterReport.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'*********************************************************************************************
			'* Property:     Count (Read Only) (Public)
			'* Description:  Count in collection
			'*********************************************************************************************
			Count = mcolPrinterReport.Count
		End Get
	End Property

	''' <summary>
	''' Positions after the removed item each drop by one.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'*********************************************************************************************
		'* Description: Remove an indexed item from the collection
		'*********************************************************************************************

		mcolPrinterReport.Remove(vvntIndexOrKey)

	End Sub

	Public Sub Clear()
		'*********************************************************************************************
		'* Description:  Remove all items
		'*********************************************************************************************
		Dim lngAttrib As Integer
		' Counting down keeps each index valid as items go. With Count 2 it removes 2, then 1.
		' Nothing runs when the collection is empty.
		For lngAttrib = mcolPrinterReport.Count To 1 Step - 1
			mcolPrinterReport.Remove(lngAttrib)
		Next lngAttrib

	End Sub

	Private Sub Class_Initialize_Renamed()
		'*********************************************************************************************
		'* Description:  Create the collection when this class is created
		'*********************************************************************************************
		mcolPrinterReport = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'*********************************************************************************************
		'* Description:  Destroy collection when this class is terminated
		'*********************************************************************************************
		Call Clear()
		mcolPrinterReport = Nothing
	End Sub

	''' <summary>
	''' Runs at garbage collection time only, not at a fixed point in the program.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
