Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keeps clsCompanyIndex entries in a VB Collection. Positions start at 1 and a key may be used
''' only once.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyIndexs_NET.clsCompanyIndexs")> Public Class clsCompanyIndexs
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyIndexs"
	
	Private mcolCompanyIndex As Collection

   ''' <summary>
   ''' Hands out the inner collection, not a copy. Changes made through it show up in Count and Item
   ''' here.
   ''' </summary>
   Public ReadOnly Property CollectionObj() As Collection
      Get
         Return mcolCompanyIndex
      End Get
   End Property
   
			
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyIndex 
		'**********************************************************************************
		'Description: Create a new clsCompanyIndex object
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************

   
		Dim objNewMember As clsCompanyIndex
   
      
      On Error GoTo ErrLabel
      
         
      objNewMember = New clsCompanyIndex
      
      ' Without a key the entry can be found only by position, and that position shifts down
      ' whenever an earlier entry is removed.
      If Len(vstrKey) = 0 Then
         mcolCompanyIndex.Add(objNewMember)
      Else
         mcolCompanyIndex.Add(objNewMember, vstrKey)
      End If
      
      
      'return the object created
      Add = objNewMember
		
      
      '  ensure that all object references are released

      objNewMember = Nothing
      
      
      
ExitLabel: 
		
      Exit Function
ErrLabel: 
      With Err
         ' Replacing only a Source equal to the assembly name points the caller at this method,
         ' while any other Source is kept as raised.
         If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyIndexs.Add"
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume ExitLabel
   End Function
	''' <summary>
	''' A numeric argument is always a position, even when entries were added under keys made of
	''' digits. Such a key must be passed as a String.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyIndex
      Get
		
         Item = CType(mcolCompanyIndex.Item(vvntIndexOrKey), clsCompanyIndex)   
      
      End Get
   End Property
   
	
	Public ReadOnly Property Count() As Integer
      Get
			
         Count = mcolCompanyIndex.Count()
      
      End Get
   End Property
   
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'**********************************************************************************
		'Description: Remove a specific instance of clsCompanyIndex
		'Parameters: the object to remove
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      
      mcolCompanyIndex.Remove(vvntIndexOrKey)

   End Sub
	
	
	Public Sub Clear()
		'**********************************************************************************
		'Description: Remove all instances of clsCompanyIndex
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      Dim lngCounter As Integer
      
		' remove each item from the collection
      For lngCounter = mcolCompanyIndex.Count() To 1 Step -1
         ' Counting down means each removal leaves the positions still to be removed unchanged.
         mcolCompanyIndex.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
      'create the new collection
		mcolCompanyIndex = New Collection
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
      mcolCompanyIndex = Nothing
	End Sub
	
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Protected Overrides Sub Finalize()
		' Called by the garbage collector, not by callers, so when the collection is emptied
		' depends on collection timing.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
