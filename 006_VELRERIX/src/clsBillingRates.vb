' Keeps clsBillingRate objects in a Collection created by the constructor. Add creates an empty
' member, stores it under an optional key and returns it for the caller to fill in. Item, Count
' and Remove pass through to the Collection, and Clear removes every member. Because positions are
' 1-based and close up after each removal, stored indexes go stale.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsBillingRates_NET.clsBillingRates")> Public Class clsBillingRates
	
	Private mcolBillingRate As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsBillingRates"
	
	''' <summary>
	''' Returns the live internal Collection rather than a copy of its members.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBillingRate
		End Get
	End Property
	
	''' <summary>
	''' A duplicate non-empty key makes Collection.Add raise, and the handler rethrows it to the
	''' caller.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBillingRate
		
		On Error GoTo ErrHandler
		
		'NEW OBJECT
		Dim pobjNewMember As New clsBillingRate
		
		'SET PROPERTY DEFAULTS
		'New Member does not have defaults at this level
		
		'USER SUPPLIED KEY
		If Len(vstrKey) = 0 Then
			mcolBillingRate.Add(pobjNewMember)
		Else
			mcolBillingRate.Add(pobjNewMember, vstrKey)
		End If
		
		'RETURN CREATED OBJECT
		Add = pobjNewMember
		
		'UPGRADE_NOTE: Object pobjNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjNewMember = Nothing
		
		Exit Function
		
ErrHandler: 
		
		Dim lerr As ErrObject : lerr = Err
		With lerr
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsBillingRates.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		lerr = Nothing
	End Function
	
	''' <summary>
	''' With Option Strict Off, the Object that Collection.Item returns is converted to
	''' clsBillingRate at run time.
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
		
		Dim p As Integer
		
		' Runs from the highest position downward, so removing an item never shifts one that is
		' still to come.
		For p = mcolBillingRate.Count To 1 Step -1
			mcolBillingRate.Remove(p)
		Next p
		
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolBillingRate = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Called only from Finalize.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		
		' * OBJECT CLEAN UP
		Clear()
		
		mcolBillingRate = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
