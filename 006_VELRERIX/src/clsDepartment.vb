' Holds department records and per-employee department allocation rows using plain property
' holders and a one-based typed collection. clsDepartment and clsDepartmentCosting store what they
' are given with no checks. clsDepartmentCostings creates each clsDepartmentCosting in Add and
' returns it for the caller to fill. It offers keyed or positional access, a backward Clear and a
' collection created in its constructor.
Option Strict Off
Option Explicit On

Imports System.collections
Imports System.collections.specialized
Imports NORSAVELDA


''' <summary>
''' Department record. Its keys are Long while clsDepartmentCosting uses Integer, so with Option
''' Strict Off a PKDepartment copied into FKDepartment converts implicitly and overflows above
''' Integer.MaxValue.
''' </summary>
Public Class clsDepartment


	Private Const mstr_MODULE_NAME As String = "clsDepartment"

	Private mlngPKDepartment As Long
	Private mlngFKCompany As Long
	Private mblnModifiable As Boolean
	Private mstrDepartmentName As String
	Private mstrShortCode As String
	Private mstrDepartmentGLCode As String
	Private mlngWPKDepartment As Long
	Private mlngenmPortalStatus As Long

	Public Property PKDepartment() As Long
		Get
			PKDepartment = mlngPKDepartment
		End Get
		Set(ByVal Value As Long)
			mlngPKDepartment = Value
		End Set
	End Property

	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property Modifiable() As Boolean
		Get
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property

	Public Property DepartmentName() As String
		Get
			DepartmentName = mstrDepartmentName
		End Get
		Set(ByVal Value As String)
			mstrDepartmentName = Value
		End Set
	End Property

	Public Property ShortCode() As String
		Get
			ShortCode = mstrShortCode
		End Get
		Set(ByVal Value As String)
			mstrShortCode = Value
		End Set
	End Property

	Public Property DepartmentGLCode() As String
		Get
			DepartmentGLCode = mstrDepartmentGLCode
		End Get
		Set(ByVal Value As String)
			mstrDepartmentGLCode = Value
		End Set
	End Property

	''' <summary>
	''' The property name differs from its backing field mlngWPKDepartment, so search for both when
	''' tracing it.
	''' </summary>
	Public Property WPKPortalDepartment() As Long
		Get
			WPKPortalDepartment = mlngWPKDepartment
		End Get
		Set(ByVal Value As Long)
			mlngWPKDepartment = Value
		End Set
	End Property

	''' <summary>
	''' A plain Long rather than an enum type, so any number can be stored here.
	''' </summary>
	Public Property enmPortalStatus() As Long
		Get
			enmPortalStatus = mlngenmPortalStatus
		End Get
		Set(ByVal Value As Long)
			mlngenmPortalStatus = Value
		End Set
	End Property

End Class

''' <summary>
''' One employee-to-department row. AllocationPercentage is a Double taken as given, with no range
''' check and no check of how the rows for an employee combine.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartmentCosting_NET.clsDepartmentCosting")> Public Class clsDepartmentCosting

	Private Const mstr_MODULE_NAME As String = "clsDepartmentCosting"

	Private mlngPKDepartmentCosting As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKDepartment As Integer
	Private mdblAllocationPercentage As Double
	Private mlngDepartmentIndex As Integer

	Public Property PKDepartmentCosting() As Integer
		Get
			PKDepartmentCosting = mlngPKDepartmentCosting
		End Get
		Set(ByVal Value As Integer)
			mlngPKDepartmentCosting = Value
		End Set
	End Property

	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
		End Set
	End Property

	Public Property FKDepartment() As Integer
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngFKDepartment = Value
		End Set
	End Property

	Public Property AllocationPercentage() As Double
		Get
			AllocationPercentage = mdblAllocationPercentage
		End Get
		Set(ByVal Value As Double)
			mdblAllocationPercentage = Value
		End Set
	End Property

	''' <summary>
	''' Stored separately from FKDepartment; nothing here keeps the two in step.
	''' </summary>
	Public Property DepartmentIndex() As Integer
		Get
			DepartmentIndex = mlngDepartmentIndex
		End Get
		Set(ByVal Value As Integer)
			mlngDepartmentIndex = Value
		End Set
	End Property

End Class

''' <summary>
''' Typed collection of clsDepartmentCosting rows.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartmentCostings_NET.clsDepartmentCostings")> Public Class clsDepartmentCostings

	Private Const mstr_MODULE_NAME As String = "clsDepartmentCostings"

	Private mcolDepartmentCosting As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDepartmentCosting
		End Get
	End Property

	''' <summary>
	''' Returns the stored instance, so values set on it afterwards are what Item later returns.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDepartmentCosting

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDepartmentCosting
		' An empty or Nothing key adds the row by position only.
		If Len(vstrKey) = 0 Then
			mcolDepartmentCosting.Add(objItem)
		Else	
			mcolDepartmentCosting.Add(objItem, vstrKey)
		End If
		Add = objItem
		objItem = Nothing
		Exit Function

' Relabels only errors still sourced to this assembly, then re-raises them with the original
' number and description.
error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDepartmentCostings.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDepartmentCosting
		Get
			Item = mcolDepartmentCosting.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDepartmentCosting.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDepartmentCosting.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Removing from Count down to 1 keeps every index valid; with two rows it removes 2, then
		' 1.
		For lngIndex = mcolDepartmentCosting.Count To 1 Step -1
			mcolDepartmentCosting.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDepartmentCosting = New Collection
	End Sub
	''' <summary>
	''' The collection must be created here before Add, Item, Count, Remove or Clear can work.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDepartmentCosting = Nothing
	End Sub
End Class
