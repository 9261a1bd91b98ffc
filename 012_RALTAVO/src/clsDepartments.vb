' Keeps an ordered set of clsDepartment objects in a Visual Basic Collection, which the
' constructor creates, and puts collection-style members over it. Add builds each department
' itself and hands it back so the caller can fill in its fields. Item, Count, Remove and Clear all
' act on that one inner collection, and CollectionObj hands the same collection out directly.
' Positions are 1-based, as the Collection type uses, and an optional string key gives a second
' way to reach an entry.
Imports ADODB
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

<ProgId("clsDepartments_NET.clsDepartments")> _
Public Class clsDepartments

    'Constants for this class **********************************************************************

    Private Const mstr_MODULE_NAME As String = "clsDepartments"

    'Member variables of this class ****************************************************************

    Private mcolDepartment As VB.Collection

    ''' <summary>
    ''' Returns the live inner collection rather than a copy, so anything added or removed through
    ''' it also changes what Item, Count and Clear see.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolDepartment
        End Get
    End Property

    ''' <summary>
    ''' The new department stays in the collection after it is returned, so properties the caller
    ''' sets on it afterwards are visible later through Item.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsDepartment
        On Error GoTo bInEvent

        '**********************************************************************************************
        'Outline:               This function will add a new clsDepartment object to the collection.
        '**********************************************************************************************

        'Declaration Section ***************************************************************************

        Dim objNewMember As clsDepartment

        '***********************************************************************************************

        objNewMember = New clsDepartment

        ' An empty key stores the item by position only. A key already in use makes Collection.Add
        ' raise an error, which then goes to the handler below.
        If Len(vstrKey) = 0 Then
            mcolDepartment.Add(objNewMember, Nothing, Nothing, Nothing)
        Else
            mcolDepartment.Add(objNewMember, vstrKey, Nothing, Nothing)
        End If

        Add = objNewMember
        objNewMember = Nothing

        Exit Function

bInEvent:
        With Err
            ' A source that names only the assembly is replaced with the method name so the caller
            ' can tell where the error came from. A source set further down is kept as it was.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsDepartments.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' As the default property it accepts an integer, read as a 1-based position, or a string, read
    ''' as a key. An unknown key or an out-of-range position raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDepartment
        Get
            '*-----------------------------------------------------------------------------------------
            '*  PARAMETERS:    vvntIndexOrKey (variant) - index or key
            '*  RETURNS:       the department found
            '*----------------------------------------------------------------------------------------

            Item = mcolDepartment(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            '*-----------------------------------------------------------------------------------------
            '*  PARAMETERS:    none
            '*  RETURNS:       integer
            '*----------------------------------------------------------------------------------------

            Count = mcolDepartment.Count
        End Get
    End Property

    ''' <summary>
    ''' Removing an entry shifts every later position down by one, so a position saved earlier may
    ''' then point to a different department.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object) 'KEY OR IDENTIFIER
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    vvntIndexOrKey (variant) - index or key
        '*  RETURNS:       none
        '*----------------------------------------------------------------------------------------

        mcolDepartment.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    none
        '*  RETURNS:       none
        '*----------------------------------------------------------------------------------------

        For lngCounter As Integer = mcolDepartment.Count To 1 Step -1
            ' Removing from the end keeps the positions still to come valid. With 3 items the loop
            ' removes 3, then 2, then 1; counting upward would ask for position 3 when only one
            ' item is left.
            mcolDepartment.Remove(lngCounter)
        Next lngCounter
    End Sub

    Private Sub Class_Initialize_Renamed()
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    none
        '*  RETURNS:       none
        '*-----------------------------------------------------------------------------------------

        mcolDepartment = New VB.Collection
    End Sub

    ''' <summary>
    ''' The inner collection is created here, before any other member can run, because every member
    ''' reads mcolDepartment.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'When an object is created from this class, immediately the code in this procedure
        '  will execute.
        Class_Initialize_Renamed()

    End Sub

    Private Sub Class_Terminate_Renamed()
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    none
        '*  RETURNS:       none
        '*-----------------------------------------------------------------------------------------

        Clear()
        mcolDepartment = Nothing
    End Sub

End Class
