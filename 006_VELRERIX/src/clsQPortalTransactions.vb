Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsQPortalTransactions")> Public Class clsQPortalTransactions

	Private Const mstr_MODULE_NAME As String = "clsQPortalTransactions"

	''' <summary>
	''' A 1-based Microsoft.VisualBasic.Collection. Keys are optional, unique and matched regardless
	''' of case.
	''' </summary>
	Private mcolQPortalTransaction As Collection

	''' <summary>
	''' Returns the internal collection itself. Members added through it are not checked to be
	''' clsQPortalTransaction.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'*********************************************************************************************
			'* Property:     CollectionObj (Read Only) (Protected)
			'* Description:  Provide a handle on our collection object
			'*				  (When inheriting, use CType(...) to return as your specific type)
			'*********************************************************************************************
			CollectionObj = mcolQPortalTransaction
		End Get
	End Property

	''' <summary>
	''' The returned object is the one stored, so setting Status or Token afterwards updates the
	''' collection's member.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsQPortalTransaction
		'*********************************************************************************************
		'* Description: Add a new object to the collection
		'*********************************************************************************************

		Dim objNewMember As clsQPortalTransaction

		On Error GoTo ErrLabel

		objNewMember = New clsQPortalTransaction

		' An empty or Nothing key stores the transaction unkeyed, reachable only by position.
		If Len(vstrKey) = 0 Then
			mcolQPortalTransaction.Add(objNewMember)
		Else
			' A duplicate key, in any case, raises an error and nothing is added.
			mcolQPortalTransaction.Add(objNewMember, vstrKey)
		End If

		Add = objNewMember
		objNewMember = Nothing

		Exit Function
ErrLabel:
		With Err
			' Only a Source equal to this assembly's name is replaced with this method's name.
			' Other sources pass through.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsQPortalTransactions.Add"
			' The error goes on to the caller, so a failed Add does not return normally.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		Add = Nothing
		Exit Function
	End Function

	''' <summary>
	''' A number is a 1-based position and a String is a key, so Item(2) and Item("2") differ. A
	''' missing key raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsQPortalTransaction
		Get
			'*********************************************************************************************
			'* Property:     Item (Read Only) (Public)
			'* Description:  Retrieve the indexed setting from the collection
			'*********************************************************************************************
			Item = mcolQPortalTransaction.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'*********************************************************************************************
			'* Property:     Count (Read Only) (Public)
			'* Description:  Count in collection
			'*********************************************************************************************
			Count = mcolQPortalTransaction.Count
		End Get
	End Property

	''' <summary>
	''' Each later transaction moves down one position after a removal.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'*********************************************************************************************
		'* Description: Remove an indexed item from the collection
		'*********************************************************************************************

		mcolQPortalTransaction.Remove(vvntIndexOrKey)

	End Sub

	Public Sub Clear()
		'*********************************************************************************************
		'* Description:  Remove all items
		'*********************************************************************************************
		Dim lngPortalTransaction As Integer
		' Removing from the end keeps every position valid. With Count 3 it removes 3, 2, then 1.
		' An empty collection loops zero times.
		For lngPortalTransaction = mcolQPortalTransaction.Count To 1 Step - 1
			mcolQPortalTransaction.Remove(lngPortalTransaction)
		Next lngPortalTransaction

	End Sub

	Private Sub Class_Initialize_Renamed()
		'*********************************************************************************************
		'* Description:  Create the collection when this class is created
		'*********************************************************************************************
		mcolQPortalTransaction = New Collection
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
		mcolQPortalTransaction = Nothing
	End Sub

	''' <summary>
	''' Runs only when the garbage collector finalizes this object, not when the last reference is
	''' dropped.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
