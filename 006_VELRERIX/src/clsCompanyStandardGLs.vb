Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keeps clsCompanyStandardGL entries in a VB Collection. Count and positions are Integer even
''' though each entry's keys are Long.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyStandardGLs_NET.clsCompanyStandardGLs")> Public Class clsCompanyStandardGLs
   '**********************************************************************************
   'Description: clsCompanyStandardGL collection
   '**********************************************************************************

   Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGLs"

   Private mcolCompanyStandardGL As Collection

   ''' <summary>
   ''' The collection returned is the one this object uses, so changes made through it bypass Add
   ''' and are seen by Item, Count and Clear.
   ''' </summary>
   Public ReadOnly Property CollectionObj() As Collection
      Get
         Return mcolCompanyStandardGL
      End Get
   End Property


   Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyStandardGL
      '**********************************************************************************
      'Description: Create a new clsCompanyStandardGL object
      'Parameters: 
      'Returns: 
      'Modification history:
      '
      'Date      By      Reason
      '**********************************************************************************


      Dim objNewMember As clsCompanyStandardGL


      On Error GoTo ErrLabel


      objNewMember = New clsCompanyStandardGL

      ' An empty key leaves the entry reachable only by position. A key already present raises an
      ' error and the collection is left as it was.
      If Len(vstrKey) = 0 Then
         mcolCompanyStandardGL.Add(objNewMember)
      Else
         mcolCompanyStandardGL.Add(objNewMember, vstrKey)
      End If


      'return the object created
      Add = objNewMember


      '  ensure that all object references are released

      objNewMember = Nothing



ExitLabel:

      Exit Function
ErrLabel:
      With Err
         ' The Source is renamed only when it still names this assembly. Any other Source passes
         ' through unchanged, with the same number and description.
         If .Source = My.Application.Info.AssemblyName Then .Source = "clsCompanyStandardGLs.Add"
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume ExitLabel
   End Function
   ''' <summary>
   ''' A numeric argument, including a Long key value, is taken as a position, not a key, so keys
   ''' must be passed as Strings. An unknown key or position raises an error.
   ''' </summary>
   Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyStandardGL
      Get

         Item = CType(mcolCompanyStandardGL.Item(vvntIndexOrKey), clsCompanyStandardGL)

      End Get
   End Property


   Public ReadOnly Property Count() As Integer
      Get

         Count = mcolCompanyStandardGL.Count()

      End Get
   End Property


   Public Sub Remove(ByVal vvntIndexOrKey As Object)
      '**********************************************************************************
      'Description: Remove a specific instance of clsCompanyStandardGL
      'Parameters: the object to remove
      'Returns: 
      'Modification history:
      '
      'Date      By      Reason
      '**********************************************************************************


      mcolCompanyStandardGL.Remove(vvntIndexOrKey)

   End Sub


   Public Sub Clear()
      '**********************************************************************************
      'Description: Remove all instances of clsCompanyStandardGL
      'Parameters: 
      'Returns: 
      'Modification history:
      '
      'Date      By      Reason
      '**********************************************************************************

      Dim lngCounter As Integer

      ' remove each item from the collection
      For lngCounter = mcolCompanyStandardGL.Count() To 1 Step -1
         ' Going from Count down to 1 avoids the shift that follows each removal. Going up from 1
         ' would fail once the index passed the shrinking Count.
         mcolCompanyStandardGL.Remove(lngCounter)
      Next lngCounter
   End Sub


   Private Sub Class_Initialize_Renamed()
      'create the new collection
      mcolCompanyStandardGL = New Collection
   End Sub


   'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
   Public Sub New()
      MyBase.New()
      Class_Initialize_Renamed()
   End Sub


   'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
   Private Sub Class_Terminate_Renamed()
      'when the class is terminated
      'make sure all instances are removed
      'from the collection
      Clear()
      mcolCompanyStandardGL = Nothing
   End Sub

   'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
   Protected Overrides Sub Finalize()
      ' Runs at garbage collection, not when the last caller lets go, so the collection is emptied
      ' here at no fixed time.
      Class_Terminate_Renamed()
      MyBase.Finalize()
   End Sub


End Class
