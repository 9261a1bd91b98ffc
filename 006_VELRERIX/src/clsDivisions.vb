Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' COM-visible under this ProgId. It stores clsDivision objects in a 1-based Visual Basic
''' Collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDivisions_NET.clsDivisions")> _
Public Class clsDivisions
	'------------------------------------------------------------
	'- Code for the Class Module:    clsDivisions
	'
	'- Created on: 23-03-2004 15:05:14:
	'------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "clsDivisions"
	Private mcolDivision As Collection
	
	
	''' <summary>
	''' Hands out the internal collection itself. Anything added through it is not checked to be a
	''' clsDivision, and Item then fails to convert it.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			'------------------------------------------------------------
			'- gets the collection from this object
			'------------------------------------------------------------
			CollectionObj = mcolDivision
			
		End Get
	End Property
	
    ''' <summary>
    ''' Without a key the new division can be found only by position. Keys compare without case, and
    ''' a duplicate makes the add fail, with the error passed on to the caller.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsDivision
        '------------------------------------------------------------
        '- Adds a clsDivision object to this class
        '------------------------------------------------------------
        On Error GoTo ErrLabel

        Dim objNewMember As clsDivision
        objNewMember = New clsDivision

        '----------------------------------------------------------
        '- set the properties passed into the method
        '----------------------------------------------------------
        If Len(vstrKey) = 0 Then

            mcolDivision.Add(objNewMember)
        Else

            mcolDivision.Add(objNewMember, vstrKey)
        End If

        Add = objNewMember


' The returned reference is already held by Add, so clearing the local leaves it intact.
ExitLabel:

        'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objNewMember = Nothing
        Exit Function


' Only errors whose source is this assembly get this method's name before being raised again.
ErrLabel:
        With Err

            If .Source = My.Application.Info.AssemblyName Then

                .Source = "clsDivisions.Add"

            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	
	''' <summary>
	''' Accepts a 1-based position or a string key. A missing entry raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDivision
		Get
			Item = mcolDivision.Item(vvntIndexOrKey)
		End Get
	End Property
	
	' Lets For Each run over the members.
	Public Function GetEnumerator() As System.Collections.IEnumerator
		GetEnumerator = mcolDivision.GetEnumerator()
	End Function

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDivision.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'------------------------------------------------------------
		'- Removes a clsDivision from the this class
		'------------------------------------------------------------
		mcolDivision.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'------------------------------------------------------------
		'- Clear all clsDivision objects from collection
		'------------------------------------------------------------
		Dim intCounter As Integer
		
		' Counts down so that removing one item never shifts those still to remove. For Count 2 it
		' removes 2, then 1.
		For intCounter = mcolDivision.Count To 1 Step -1
			
			mcolDivision.Remove(intCounter)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		'------------------------------------------------------------
		'- Create the object when this class is instantiated
		'------------------------------------------------------------
		mcolDivision = New Collection
        End Sub
        ''' <summary>
        ''' The collection must exist before Add, Item or Count are used.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Class_Initialize_Renamed()
        End Sub

        Private Sub Class_Terminate_Renamed()
        '------------------------------------------------------------
        '- Destroy the object when this class instance is destroyed
        '------------------------------------------------------------
        Call Clear()
        'UPGRADE_NOTE: Object mcolDivision may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolDivision = Nothing
    End Sub
    End Class
