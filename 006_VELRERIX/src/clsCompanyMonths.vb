Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keeps clsCompanyMonth entries in a VB Collection. Its positions start at 1, and a key, when
''' given, must be unique.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyMonths_NET.clsCompanyMonths")> Public Class clsCompanyMonths
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyMonths"
	
	Private mcolCompanyMonth As Collection

   ''' <summary>
   ''' This is the inner collection itself, so adding or removing through it changes this object
   ''' too. Items added that way are not checked to be clsCompanyMonth.
   ''' </summary>
   Public ReadOnly Property CollectionObj() As Collection
      Get
         Return mcolCompanyMonth
      End Get
   End Property
		
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyMonth 
		'**********************************************************************************
		'Description: Create a new clsCompanyMonth object
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************

   
		Dim objNewMember As clsCompanyMonth
   
      
      On Error GoTo ErrLabel
      
         
      objNewMember = New clsCompanyMonth
      
      ' An empty key stores the entry without a key, so only its position finds it. A key already
      ' in use raises an error and nothing is added.
      If Len(vstrKey) = 0 Then
         mcolCompanyMonth.Add(objNewMember)
		Else
         mcolCompanyMonth.Add(objNewMember, vstrKey)
		End If
      
      
      'return the object created
      Add = objNewMember
		
      
      '  ensure that all object references are released
      
      objNewMember = Nothing
      
      
      
ExitLabel: 
		
      Exit Function
ErrLabel: 
      With Err
         ' Only a Source equal to this assembly's name is renamed, so an error from elsewhere
         ' keeps its Source. Either way the error goes back to the caller.
         If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyMonths.Add"
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume ExitLabel
   End Function
	''' <summary>
	''' A number is taken as a position and a String as a key. A missing key or a position outside 1
	''' to Count raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyMonth
      Get
		
         Item = CType(mcolCompanyMonth.Item(vvntIndexOrKey), clsCompanyMonth)   
      
      End Get
   End Property
   
	
	Public ReadOnly Property Count() As Integer
      Get
			
         Count = mcolCompanyMonth.Count()
      
      End Get
   End Property
   
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'**********************************************************************************
		'Description: Remove a specific instance of clsCompanyMonth
		'Parameters: the object to remove
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      
      mcolCompanyMonth.Remove(vvntIndexOrKey)

   End Sub
	
	
	Public Sub Clear()
		'**********************************************************************************
		'Description: Remove all instances of clsCompanyMonth
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      Dim lngCounter As Integer
      
		' remove each item from the collection
      For lngCounter = mcolCompanyMonth.Count() To 1 Step -1
         ' Removing from the last position down keeps each lower position valid. Counting up with
         ' 3 entries would remove 1 and 2, then fail on 3 because only one entry is left.
         mcolCompanyMonth.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
      'create the new collection
		mcolCompanyMonth = New Collection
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
      mcolCompanyMonth = Nothing
	End Sub
	
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Protected Overrides Sub Finalize()
		' Runs only when the garbage collector finalizes this object, so the collection is not
		' emptied at any set time.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
