' Manages a list of clsDivision objects held in one Visual Basic Collection that exists from
' construction onward. New entries come only from Add, which creates the division, stores it and
' returns it for the caller to populate. Lookup, counting, removal and clearing all go to the same
' collection, and CollectionObj exposes that collection itself. Entries are found by 1-based
' position or by an optional string key.
Imports ADODB
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

<ProgId("clsDivisions_NET.clsDivisions")> _
Public Class clsDivisions

    'Constants for this class **********************************************************************

    Private Const mstr_MODULE_NAME As String = "clsDivisions"

    'Member variables of this class ****************************************************************

    Private mcolDivision As VB.Collection

    ''' <summary>
    ''' Callers receive the same collection object this class uses, so changes made through it are
    ''' reflected in Item and Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As VB.Collection
        Get
            CollectionObj = mcolDivision
        End Get
    End Property

    ''' <summary>
    ''' The returned division remains stored in the collection, so fields the caller sets on it
    ''' afterwards show up through Item later.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsDivision
        On Error GoTo bInEvent

        '**********************************************************************************************
        'Outline:               This function will add a new clsDivision object to the collection.
        '**********************************************************************************************

        'Declaration Section ***************************************************************************

        Dim objNewMember As clsDivision

        '***********************************************************************************************

        objNewMember = New clsDivision

        ' With no key the division can be reached only by position. A key that is already present
        ' makes Collection.Add raise an error, which then goes to bInEvent.
        If Len(vstrKey) = 0 Then
            mcolDivision.Add(objNewMember, Nothing, Nothing, Nothing)
        Else
            mcolDivision.Add(objNewMember, vstrKey, Nothing, Nothing)
        End If

        Add = objNewMember
        objNewMember = Nothing

        Exit Function

bInEvent:
        With Err
            ' Only a source equal to the assembly name is replaced with the method name. The error
            ' is then raised again with its original number and description, so the caller still
            ' sees it.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsDivisions.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Being the default property, it takes an integer as a 1-based position or a string as a key.
    ''' A missing key or a position outside 1 to Count raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDivision
        Get
            '*-----------------------------------------------------------------------------------------
            '*  PARAMETERS:    vvntIndexOrKey (variant) - index or key
            '*  RETURNS:       the division found
            '*----------------------------------------------------------------------------------------

            Item = mcolDivision(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            '*-----------------------------------------------------------------------------------------
            '*  PARAMETERS:    none
            '*  RETURNS:       integer
            '*----------------------------------------------------------------------------------------

            Count = mcolDivision.Count
        End Get
    End Property

    ''' <summary>
    ''' Later entries move down one position after a removal, so any index a caller saved earlier
    ''' may then refer to another division.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object) 'KEY OR IDENTIFIER
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    vvntIndexOrKey (variant) - index or key
        '*  RETURNS:       none
        '*----------------------------------------------------------------------------------------

        mcolDivision.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    none
        '*  RETURNS:       none
        '*----------------------------------------------------------------------------------------

        For lngCounter As Integer = mcolDivision.Count To 1 Step -1
            ' Counting down keeps each position that is still to be removed in range. For 2 items
            ' it removes 2 and then 1, whereas counting up would look for position 2 after only
            ' one item is left.
            mcolDivision.Remove(lngCounter)
        Next lngCounter
    End Sub

    Private Sub Class_Initialize_Renamed()
        '*-----------------------------------------------------------------------------------------
        '*  PARAMETERS:    none
        '*  RETURNS:       none
        '*-----------------------------------------------------------------------------------------

        mcolDivision = New VB.Collection
    End Sub

    ''' <summary>
    ''' Creating the collection here comes before any use of mcolDivision, which every member
    ''' depends on.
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
        mcolDivision = Nothing
    End Sub

End Class
