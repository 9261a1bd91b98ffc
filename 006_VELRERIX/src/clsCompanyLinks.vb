Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keeps clsCompanyLink entries in a VB Collection. Only a repeated key is refused; two entries
''' holding the same pair of company keys are both kept.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyLinks_NET.clsCompanyLinks")> Public Class clsCompanyLinks
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyLinks"
	
   Private mcolCompanyLink As Collection

   ''' <summary>
   ''' Returns the collection this object uses, so anything added or removed through it changes
   ''' Count and Item here.
   ''' </summary>
   Public ReadOnly Property CollectionObj() As Collection
      Get
         Return mcolCompanyLink
      End Get
   End Property


   Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyLink
      '**********************************************************************************
      'Description: Create a new clsCompanyLink object
      'Parameters: 
      'Returns: 
      'Modification history:
      '
      'Date      By      Reason
      '**********************************************************************************


      Dim objNewMember As clsCompanyLink


      On Error GoTo ErrLabel


      objNewMember = New clsCompanyLink

      ' Without a key the link can be found only by position. A key already in use raises an error
      ' before anything is stored.
      If Len(vstrKey) = 0 Then
         mcolCompanyLink.Add(objNewMember)
      Else
         mcolCompanyLink.Add(objNewMember, vstrKey)
      End If


      'return the object created
      Add = objNewMember


      '  ensure that all object references are released

      objNewMember = Nothing



ExitLabel:

      Exit Function
ErrLabel:
      With Err
         ' Only a Source that still names this assembly is replaced, and the error is always
         ' raised again to the caller.
         If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyLinks.Add"
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume ExitLabel
   End Function
	''' <summary>
	''' A String is read as a key and a number as a position from 1. Both raise an error when
	''' nothing matches.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyLink
		Get
			
         Item = CType(mcolCompanyLink.Item(vvntIndexOrKey), clsCompanyLink)   
		
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			
			Count = mcolCompanyLink.Count()
			
		End Get
   End Property
   
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'**********************************************************************************
		'Description: Remove a specific instance of clsCompanyLink
		'Parameters: the object to remove
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      
      mcolCompanyLink.Remove(vvntIndexOrKey)

   End Sub
	
	
	Public Sub Clear()
		'**********************************************************************************
		'Description: Remove all instances of clsCompanyLink
		'Parameters: 
		'Returns: 
		'Modification history:
		'
		'Date      By      Reason
		'**********************************************************************************
   
      Dim lngCounter As Integer
      
		' remove each item from the collection
      For lngCounter = mcolCompanyLink.Count() To 1 Step -1
         ' Removing from the end keeps the positions not yet removed unchanged as the collection
         ' shrinks.
         mcolCompanyLink.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
      'create the new collection
		mcolCompanyLink = New Collection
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
      mcolCompanyLink = Nothing
	End Sub
	
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Protected Overrides Sub Finalize()
		' The garbage collector calls this, so the collection is emptied at no set time.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
