Imports System.Data.SqlClient
''' <summary>
''' Plain data holder for one portal setting row. No setter validates, so any Long is accepted for
''' the keys and the enum values.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPortalSetting")> _
Public Class clsPortalSetting

	Private Const mstr_MODULE_NAME As String = "clsPortalSetting"

	''' <summary>
	''' Long is 64-bit in .NET. Every field here holds 0 until a caller sets it.
	''' </summary>
	Private mlngPKPortalSetting As Long
	Private mlngFKAEContact As Long
	Private mlngFKCredential As Long
	Private mlngenmPortalSettingType As Long
	Private mlngenmPortalSettingStatus As Long

	Public Property PKPortalSetting() As Long
		Get
			'*********************************************************************************************
			'* Property:     PKPortalSetting (Long) (read/write)
			'* Description:  Primary key
			'*********************************************************************************************
			PKPortalSetting = mlngPKPortalSetting
		End Get
		Set(ByVal lngValue As Long)
			mlngPKPortalSetting = lngValue
		End Set
	End Property

	Public Property FKAEContact() As Long
		Get
			'*********************************************************************************************
			'* Property:     FKAEContact (Long) (read/write)
			'* Description:  Foreign key to Ae_Contact
			'*********************************************************************************************
			FKAEContact = mlngFKAEContact
		End Get
		Set(ByVal lngValue As Long)
			mlngFKAEContact = lngValue
		End Set
	End Property

	Public Property FKCredential() As Long
		Get
			'*********************************************************************************************
			'* Property:     FKCredential (Long) (read/write)
			'* Description:  Foreign key to the Credential table
			'*********************************************************************************************
			FKCredential = mlngFKCredential
		End Get
		Set(ByVal lngValue As Long)
			mlngFKCredential = lngValue
		End Set
	End Property

	Public Property enmPortalSettingType() As Long
		Get
			'*********************************************************************************************
			'* Property:     enmPortalSettingType (Long) (read/write)
			'* Description:  - see tblPortalSetting.strValidValues for valid values
			'*               - those starting 'APIACCESS-' come direct from Q, other are from HoC
			'*********************************************************************************************
			enmPortalSettingType = mlngenmPortalSettingType
		End Get
		Set(ByVal lngValue As Long)
			mlngenmPortalSettingType = lngValue
		End Set
	End Property

	Public Property enmPortalSettingStatus() As Long
		Get
			'*********************************************************************************************
			'* Property:     enmPortalSettingStatus (Long) (read/write)
			'* Description:  - see tblPortalSetting.strValidValues for valid values
			'*********************************************************************************************
			enmPortalSettingStatus = mlngenmPortalSettingStatus
		End Get
		Set(ByVal lngValue As Long)
			mlngenmPortalSettingStatus = lngValue
		End Set
	End Property

End Class


'*********************************************************************************************
'* Class:       clsPortalSettings (Collection)
'* Description: Collection class for clsPortalSetting objects.
'*********************************************************************************************

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPortalSettings")> _
Public Class clsPortalSettings

	Private Const mstr_MODULE_NAME As String = "clsPortalSetting"

	''' <summary>
	''' Wraps a 1-based Microsoft.VisualBasic.Collection. Keys are optional, must be unique, and are
	''' matched without regard to case.
	''' </summary>
	Private mcolPortalSetting As Collection

	''' <summary>
	''' Returns the internal collection itself, not a copy. Items added or removed through it change
	''' this object's contents and are not checked to be clsPortalSetting.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'*********************************************************************************************
			'* Property:     CollectionObj (Read Only) (Protected)
			'* Description:  Provide a handle on our collection object
			'*				  (When inheriting, use CType(...) to return as your specific type)
			'*********************************************************************************************
			CollectionObj = mcolPortalSetting
		End Get
	End Property

	''' <summary>
	''' Creates an empty setting, stores it, and returns that same instance, so the caller fills in
	''' its properties after adding it.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPortalSetting
		'*********************************************************************************************
		'* Description: Add a new object to the collection
		'*********************************************************************************************

		Dim objNewMember As clsPortalSetting

		On Error GoTo ErrLabel

		objNewMember = New clsPortalSetting

		' An empty or Nothing key adds the item without a key. It can then be reached only by
		' position.
		If Len(vstrKey) = 0 Then
			mcolPortalSetting.Add(objNewMember)
		Else
			' A key already in use, even one differing only in case, raises an error and nothing
			' is added.
			mcolPortalSetting.Add(objNewMember, vstrKey)
		End If

		Add = objNewMember
		' Only the local reference is released. The collection and the caller still hold the
		' object.
		objNewMember = Nothing

		Exit Function
ErrLabel:
		With Err
			' Only a Source equal to this assembly's name is replaced with this method's name.
			' Errors from other sources keep their own.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPortalSetting.Add"
			' Raising here hands the error to the caller, so Add does not return normally after a
			' failure.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		Add = Nothing
		Exit Function
	End Function

	''' <summary>
	''' A numeric argument is read as a 1-based position and a String as a key. Item(2) is the
	''' second member, while Item("2") looks up key "2". A missing key or a position out of range
	''' raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPortalSetting
		Get
			'*********************************************************************************************
			'* Property:     Item (Read Only) (Public)
			'* Description:  Retrieve the indexed setting from the collection
			'*********************************************************************************************
			Item = mcolPortalSetting.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'*********************************************************************************************
			'* Property:     Count (Read Only) (Public)
			'* Description:  Count in collection
			'*********************************************************************************************
			Count = mcolPortalSetting.Count
		End Get
	End Property

	''' <summary>
	''' Removing shifts every later item down one position, so saved positions go stale. Keys stay
	''' valid.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'*********************************************************************************************
		'* Description: Remove an indexed item from the collection
		'*********************************************************************************************
		mcolPortalSetting.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'*********************************************************************************************
		'* Description:  Remove all items
		'*********************************************************************************************
		Dim lngAttrib As Integer
		' Counting down keeps each position valid while items go. With Count 3 it removes 3, then
		' 2, then 1. An empty collection runs no passes.
		For lngAttrib = mcolPortalSetting.Count To 1 Step -1
			mcolPortalSetting.Remove(lngAttrib)
		Next lngAttrib
	End Sub

	Private Sub Class_Initialize_Renamed()
		'*********************************************************************************************
		'* Description:  Create the collection when this class is created
		'*********************************************************************************************
		mcolPortalSetting = New Collection
	End Sub

	''' <summary>
	''' The collection exists from construction, so Add, Item and Count never find it Nothing on a
	''' live instance.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'*********************************************************************************************
		'* Description:  Destroy collection when this class is terminated
		'*********************************************************************************************
		Call Clear()
		mcolPortalSetting = Nothing
	End Sub

	''' <summary>
	''' Runs only when the garbage collector finalizes this object, at no fixed point. Members still
	''' referenced elsewhere stay alive.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
