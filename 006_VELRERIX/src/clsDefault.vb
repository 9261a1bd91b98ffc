' Keeps default company period records and user permission flags in memory. Each plural class
' wraps a Visual Basic Collection. Its constructor creates the collection. Add builds a fresh
' item, stores it with or without a string key and hands it back for the caller to fill in. Item,
' Remove, Count and Clear pass straight through to the collection. The singular classes are plain
' property bags whose setters store values without any checking of their own.
Option Strict Off
Option Explicit On


Imports System.collections
Imports System.collections.specialized
Imports NORSAVELDA


''' <summary>
''' Ordered, optionally keyed list of clsDefaultCompanyMonth objects; the ProgId attribute gives COM
''' clients a name to create it by.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyMonths_NET.clsDefaultCompanyMonths")> Public Class clsDefaultCompanyMonths

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyMonths"

	''' <summary>
	''' Backing store, one-based like every Visual Basic Collection. It is created in the
	''' constructor, so no member here checks it for Nothing.
	''' </summary>
	Private mcolDefaultCompanyMonth As Collection

	''' <summary>
	''' Returns the live collection reference, so callers can use For Each over it, but anything
	''' they add or remove through it bypasses Add and its typed items.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultCompanyMonth
		End Get
	End Property

	''' <summary>
	''' Creates the item itself rather than accepting one, so every element is a new
	''' clsDefaultCompanyMonth that the caller fills after the call. A key already in the collection
	''' makes Collection.Add fail; the handler passes that on and the new item is not stored.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDefaultCompanyMonth

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDefaultCompanyMonth
		' Len returns 0 for both an empty string and Nothing, so either one takes the unkeyed
		' branch and the item is reachable only by position.
		If Len(vstrKey) = 0 Then
			mcolDefaultCompanyMonth.Add(objItem)
		Else	
			mcolDefaultCompanyMonth.Add(objItem, vstrKey)
		End If
		Add = objItem
		' Only drops the local reference; the collection and the return value still hold the
		' object.
		objItem = Nothing
		Exit Function

' Re-raises with the same number and description. The source is renamed to this method only when
' it still reads as the assembly name, so errors that already name another origin keep it.
error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyMonths.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Default property, so list(1) and list("key") both work. A string argument is looked up as a
	''' key and a number as a one-based position; an unknown key or an index outside 1 to Count
	''' throws.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDefaultCompanyMonth
		Get
			Item = mcolDefaultCompanyMonth.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyMonth.Count
		End Get
	End Property

	''' <summary>
	''' Takes the same index-or-key argument as Item. Removing an item shifts every later item down
	''' one position, so any stored position numbers go stale.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyMonth.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Walks from the last position down to 1 so each Remove hits an item that still exists;
		' counting upward would shift items under the loop and run past the end. With three items
		' it removes 3, then 2, then 1; an empty collection skips the loop.
		For lngIndex = mcolDefaultCompanyMonth.Count To 1 Step -1
			mcolDefaultCompanyMonth.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyMonth = New Collection
	End Sub
	''' <summary>
	''' The collection must exist before any other member runs, because they all dereference it
	''' without a check.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyMonth = Nothing
	End Sub
End Class


''' <summary>
''' Same pattern as clsDefaultCompanyMonths, holding clsDefaultCompany objects.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanys_NET.clsDefaultCompanys")> Public Class clsDefaultCompanys

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanys"

	Private mcolDefaultCompany As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultCompany
		End Get
	End Property

	''' <summary>
	''' Keys must be unique within this collection; a repeated key raises an error and the new
	''' clsDefaultCompany is not stored.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDefaultCompany

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDefaultCompany
		If Len(vstrKey) = 0 Then
			mcolDefaultCompany.Add(objItem)
		Else	
			mcolDefaultCompany.Add(objItem, vstrKey)
		End If
		Add = objItem
		objItem = Nothing
		Exit Function

error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanys.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Position is one-based: Item(1) is the earliest company still in the list, which moves up as
	''' earlier entries are removed.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDefaultCompany
		Get
			Item = mcolDefaultCompany.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompany.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompany.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Backward removal keeps each index valid as the list shrinks.
		For lngIndex = mcolDefaultCompany.Count To 1 Step -1
			mcolDefaultCompany.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompany = New Collection
	End Sub
	''' <summary>
	''' Creates the backing collection that Add, Item, Count, Remove and Clear all rely on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompany = Nothing
	End Sub
End Class


''' <summary>
''' Data holder for one two-week period of a company: its own key, a company key, a week number and
''' three dates. Setters store whatever they get; nothing here checks that the start precedes the
''' end or where the pay date falls.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyTwoWeek_NET.clsDefaultCompanyTwoWeek")> Public Class clsDefaultCompanyTwoWeek

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyTwoWeek"

	''' <summary>
	''' Integer fields start at 0 until a caller sets them.
	''' </summary>
	Private mlngPKDefaultCompanyTwoWeek As Integer
	Private mlngFKCompany As Integer
	Private mlngWeekNumber As Integer
	''' <summary>
	''' Date fields start at Date.MinValue, not Nothing, so an unset date still reads as a valid
	''' Date.
	''' </summary>
	Private mdtmWeekStartDate As Date
	Private mdtmWeekEndDate As Date
	Private mdtmPayDate As Date

	Public Property PKDefaultCompanyTwoWeek() As Integer
		Get
			PKDefaultCompanyTwoWeek = mlngPKDefaultCompanyTwoWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultCompanyTwoWeek = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property

	Public Property WeekStartDate() As Date
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekStartDate = Value
		End Set
	End Property

	Public Property WeekEndDate() As Date
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekEndDate = Value
		End Set
	End Property

	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property

End Class


''' <summary>
''' Collection of clsDefaultCompanyTwoWeek objects, built the same way as the other plural classes
''' here.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyTwoWeeks_NET.clsDefaultCompanyTwoWeeks")> Public Class clsDefaultCompanyTwoWeeks

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyTwoWeeks"

	Private mcolDefaultCompanyTwoWeek As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultCompanyTwoWeek
		End Get
	End Property

	''' <summary>
	''' Returns the new period with all fields at their defaults. The returned object is the same
	''' instance stored in the collection, so dates and keys set on it afterwards show up through
	''' Item too.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDefaultCompanyTwoWeek

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDefaultCompanyTwoWeek
		If Len(vstrKey) = 0 Then
			mcolDefaultCompanyTwoWeek.Add(objItem)
		Else	
			mcolDefaultCompanyTwoWeek.Add(objItem, vstrKey)
		End If
		Add = objItem
		objItem = Nothing
		Exit Function

error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyTwoWeeks.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Unknown keys and out-of-range positions throw rather than returning Nothing.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDefaultCompanyTwoWeek
		Get
			Item = mcolDefaultCompanyTwoWeek.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyTwoWeek.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyTwoWeek.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Count is read once when the loop starts, which works here because every pass removes
		' exactly the last remaining item.
		For lngIndex = mcolDefaultCompanyTwoWeek.Count To 1 Step -1
			mcolDefaultCompanyTwoWeek.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyTwoWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyTwoWeek = Nothing
	End Sub
End Class


''' <summary>
''' Same fields and types as clsDefaultCompanyTwoWeek under its own key property name; values are
''' stored unchecked.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyWeek_NET.clsDefaultCompanyWeek")> Public Class clsDefaultCompanyWeek

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyWeek"

	Private mlngPKDefaultCompanyWeek As Integer
	Private mlngFKCompany As Integer
	Private mlngWeekNumber As Integer
	Private mdtmWeekStartDate As Date
	Private mdtmWeekEndDate As Date
	Private mdtmPayDate As Date

	Public Property PKDefaultCompanyWeek() As Integer
		Get
			PKDefaultCompanyWeek = mlngPKDefaultCompanyWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultCompanyWeek = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property

	Public Property WeekStartDate() As Date
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekStartDate = Value
		End Set
	End Property

	Public Property WeekEndDate() As Date
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekEndDate = Value
		End Set
	End Property

	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property

End Class


''' <summary>
''' Typed collection of clsDefaultCompanyWeek objects.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyWeeks_NET.clsDefaultCompanyWeeks")> Public Class clsDefaultCompanyWeeks

	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyWeeks"

	Private mcolDefaultCompanyWeek As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultCompanyWeek
		End Get
	End Property

	''' <summary>
	''' An empty key leaves the week addressable only by its one-based position.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDefaultCompanyWeek

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDefaultCompanyWeek
		If Len(vstrKey) = 0 Then
			mcolDefaultCompanyWeek.Add(objItem)
		Else	
			mcolDefaultCompanyWeek.Add(objItem, vstrKey)
		End If
		Add = objItem
		objItem = Nothing
		Exit Function

error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultCompanyWeeks.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDefaultCompanyWeek
		Get
			Item = mcolDefaultCompanyWeek.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultCompanyWeek.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompanyWeek.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Removing from the end means no remaining item changes position during the loop.
		For lngIndex = mcolDefaultCompanyWeek.Count To 1 Step -1
			mcolDefaultCompanyWeek.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompanyWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultCompanyWeek = Nothing
	End Sub
End Class


''' <summary>
''' Bag of on/off permission and display settings plus a key; every flag reads False until it is
''' set.
''' </summary>
Public Class clsDefaultUserManagement


	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagement"

	''' <summary>
	''' Long here, 64-bit, while the company period classes use Integer keys, so values copied
	''' between them must fit in Integer.
	''' </summary>
	Private mlngPKDefaultUserManagement As Long
	Private mblnChangeEmployee As Boolean
	Private mblnDeleteEmployee As Boolean
	Private mblnViewEmployee As Boolean
	Private mblnBackProcessEmployee As Boolean
	Private mblnViewCompany As Boolean
	Private mblnChangeCompany As Boolean
	Private mblnFBI As Boolean
	Private mblnSupervisor As Boolean

	Private mblnAllowPayrollMode As Boolean
	Private mblnShowReportSelection As Boolean
	Private mblnCreateCompanies As Boolean
	Private mblnBackupAllowed As Boolean


	Private mblnHideBulletinMsg As Boolean

	Private mblnProcessPortalUpdates As Boolean

	Public Property PKDefaultUserManagement() As Long
		Get
			PKDefaultUserManagement = mlngPKDefaultUserManagement
		End Get
		Set(ByVal Value As Long)
			mlngPKDefaultUserManagement = Value
		End Set
	End Property

	Public Property ChangeEmployee() As Boolean
		Get
			ChangeEmployee = mblnChangeEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnChangeEmployee = Value
		End Set
	End Property

	Public Property DeleteEmployee() As Boolean
		Get
			DeleteEmployee = mblnDeleteEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnDeleteEmployee = Value
		End Set
	End Property

	Public Property ViewEmployee() As Boolean
		Get
			ViewEmployee = mblnViewEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnViewEmployee = Value
		End Set
	End Property

	Public Property BackProcessEmployee() As Boolean
		Get
			BackProcessEmployee = mblnBackProcessEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnBackProcessEmployee = Value
		End Set
	End Property

	Public Property ViewCompany() As Boolean
		Get
			ViewCompany = mblnViewCompany
		End Get
		Set(ByVal Value As Boolean)
			mblnViewCompany = Value
		End Set
	End Property

	Public Property ChangeCompany() As Boolean
		Get
			ChangeCompany = mblnChangeCompany
		End Get
		Set(ByVal Value As Boolean)
			mblnChangeCompany = Value
		End Set
	End Property

	Public Property FBI() As Boolean
		Get
			FBI = mblnFBI
		End Get
		Set(ByVal Value As Boolean)
			mblnFBI = Value
		End Set
	End Property

	Public Property Supervisor() As Boolean
		Get
			Supervisor = mblnSupervisor
		End Get
		Set(ByVal Value As Boolean)
			mblnSupervisor = Value
		End Set
	End Property

	Public Property AllowPayrollMode() As Boolean
		Get
			AllowPayrollMode = mblnAllowPayrollMode
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowPayrollMode = Value
		End Set
	End Property

	Public Property ShowReportSelection() As Boolean
		Get
			ShowReportSelection = mblnShowReportSelection
		End Get
		Set(ByVal Value As Boolean)
			mblnShowReportSelection = Value
		End Set
	End Property

	Public Property CreateCompanies() As Boolean
		Get
			CreateCompanies = mblnCreateCompanies
		End Get
		Set(ByVal Value As Boolean)
			mblnCreateCompanies = Value
		End Set
	End Property

	Public Property BackupAllowed() As Boolean
		Get
			BackupAllowed = mblnBackupAllowed
		End Get
		Set(ByVal Value As Boolean)
			mblnBackupAllowed = Value
		End Set
	End Property

	Public Property HideBulletinMsg() As Boolean
		Get
			HideBulletinMsg = mblnHideBulletinMsg
		End Get
		Set(ByVal Value As Boolean)
			mblnHideBulletinMsg = Value
		End Set
	End Property

	Public Property ProcessPortalUpdates() As Boolean
		Get
			ProcessPortalUpdates = mblnProcessPortalUpdates
		End Get
		Set(ByVal Value As Boolean)
			mblnProcessPortalUpdates = Value
		End Set
	End Property

End Class


''' <summary>
''' Typed collection of clsDefaultUserManagement objects, following the same Add, Item, Remove and
''' Clear contract as the other plural classes.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagements_NET.clsDefaultUserManagements")> Public Class clsDefaultUserManagements

	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagements"

	Private mcolDefaultUserManagement As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultUserManagement
		End Get
	End Property

	''' <summary>
	''' Collection keys compare without regard to case, so keys differing only in case count as
	''' duplicates and make Add raise an error.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As VELRERIX.clsDefaultUserManagement

		On Error GoTo error_handler

		'If we need to add a key to the collection object then this is where we do it.
		Dim objItem As New VELRERIX.clsDefaultUserManagement
		If Len(vstrKey) = 0 Then
			mcolDefaultUserManagement.Add(objItem)
		Else	
			mcolDefaultUserManagement.Add(objItem, vstrKey)
		End If
		Add = objItem
		objItem = Nothing
		Exit Function

error_handler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsDefaultUserManagements.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As VELRERIX.clsDefaultUserManagement
		Get
			Item = mcolDefaultUserManagement.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDefaultUserManagement.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultUserManagement.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngIndex As Integer

		' Clears by removing from the end, which works for any count, including zero.
		For lngIndex = mcolDefaultUserManagement.Count To 1 Step -1
			mcolDefaultUserManagement.Remove(lngIndex)
		Next lngIndex
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolDefaultUserManagement = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolDefaultUserManagement = Nothing
	End Sub
End Class
