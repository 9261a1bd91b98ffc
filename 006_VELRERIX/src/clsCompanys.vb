Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keeps clsCompany entries in a VB Collection, where positions start at 1 and any key given must
''' be unique.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanys_NET.clsCompanys")> Public Class clsCompanys
	'**********************************************************************************
	'Description: clsCompany collection
	'**********************************************************************************
	
	Private Const mstr_MODULE_NAME As String = "clsCompanys"
	
	Private mcolCompany As Collection

   ''' <summary>
   ''' Returns the live inner collection. Entries added through it are not checked to be clsCompany,
   ''' and Item then fails when casting them.
   ''' </summary>
   Public ReadOnly Property CollectionObj() As Collection
      Get
         Return mcolCompany
      End Get
   End Property
   
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompany 
		'**********************************************************************************
		'Description: Create a new clsCompany object
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************

   
		Dim objNewMember As clsCompany
   
      
      On Error GoTo ErrLabel
      
         
      objNewMember = New clsCompany
      
      ' A zero-length key adds the entry without a key, so only its position finds it again.
      ' Adding a key that is already present raises an error.
      If Len(vstrKey) = 0 Then
         mcolCompany.Add(objNewMember)
      Else
         mcolCompany.Add(objNewMember, vstrKey)
      End If
      
      
      'return the object created
      Add = objNewMember
		
      
      '  ensure that all object references are released

      objNewMember = Nothing
      
      
      
ExitLabel: 
		
      Exit Function
ErrLabel: 
      With Err
         ' Tags errors that still carry this assembly's name with this method's name, then raises
         ' them again with the same number and description.
         If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanys.Add"
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume ExitLabel
   End Function
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompany
      Get
		
         ' A String finds by key and a number by position from 1. A missing key or an out-of-range
         ' position raises an error.
         Item = CType(mcolCompany.Item(vvntIndexOrKey), clsCompany)   
      
      End Get
   End Property
   
	
	Public ReadOnly Property Count() As Integer
      Get
			
         Count = mcolCompany.Count()
      
      End Get
   End Property
   
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'**********************************************************************************
		'Description: Remove a specific instance of clsCompany
		'Parameters: the object to remove
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      
      mcolCompany.Remove(vvntIndexOrKey)

   End Sub
	
	
	Public Sub Clear()
		'**********************************************************************************
		'Description: Remove all instances of clsCompany
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      Dim lngCounter As Integer
      
		' remove each item from the collection
      For lngCounter = mcolCompany.Count() To 1 Step -1
         ' Removing the last entry each time never shifts an entry still to be removed. With 2
         ' entries, removing 1 and then 2 going upward would fail on 2.
         mcolCompany.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
      'create the new collection
		mcolCompany = New Collection
	End Sub
	
	
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		'when the class is terminated
		'make sure all instances are removed
		'from the collection
		Clear()
      mcolCompany = Nothing
	End Sub
	
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Protected Overrides Sub Finalize()
		' Called only by the garbage collector, so this Clear happens at no fixed time.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
   
   'UPGRADE_NOTE: Item was upgraded to colItem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9C5D2B5-6260-41EC-8F58-5AC39CEE40C7"'
   Public ReadOnly Property colItem(ByVal vvntIndexOrKey As Object) As clsCompany
      Get
         ' Gives the same entry as Item for the same argument, since both read the same
         ' collection.
         colItem = CType(mcolCompany.Item(vvntIndexOrKey), clsCompany)
      End Get
   End Property
End Class
