Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this collection through this ProgID, so the string must stay fixed.
''' </summary>
<ProgId("clsTaxCreditAdvances_NET.clsTaxCreditAdvances")>
Public Class clsTaxCreditAdvances
    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxCreditAdvances"
#End Region

#Region " Variables "
    Private mcolTaxCreditAdvance As Collection
#End Region ' Variables

#Region " Methods "

    ''' <summary>
    ''' Adds a new clsTaxCreditAdvance and returns it for filling in. With no key it is reachable by
    ''' 1-based position only. A duplicate key, compared without case, raises an error before
    ''' anything is stored.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxCreditAdvance

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsTaxCreditAdvance (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsTaxCreditAdvance object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objTaxCreditAdvance As clsTaxCreditAdvance

        On Error GoTo ErrorTrap

        objTaxCreditAdvance = New clsTaxCreditAdvance
        If Len(vstrKey) = 0 Then
            mcolTaxCreditAdvance.Add(objTaxCreditAdvance)
        Else
            mcolTaxCreditAdvance.Add(objTaxCreditAdvance, vstrKey)
        End If
        Add = objTaxCreditAdvance

TidyAndExit:
        ' The caller's reference and the stored item survive; only the local variable is cleared.
        objTaxCreditAdvance = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' Gives errors from this assembly this method's name as source and leaves other
            ' sources alone, then raises them again unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTaxCreditAdvances.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxCreditAdvance

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsTaxCreditAdvance (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            ' Keys are Strings and positions are numbers from 1. Asking for one that is not
            ' present raises an error.
            Item = mcolTaxCreditAdvance.Item(vvntIndexOrKey)
        End Get

    End Property

    Public ReadOnly Property Count() As Integer
        '---------------------------------------------------------------
        'Method:       Count
        'Type:         Integer (function)
        'Arguments:    None
        'Description:  Return the number of items in the collection
        '---------------------------------------------------------------

        Get
            Count = mcolTaxCreditAdvance.Count()
        End Get

    End Property

    ''' <summary>
    ''' Removing by position shifts later items down. Of four items, removing 1 makes the old second
    ''' item number 1.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '---------------------------------------------------------------
        'Method:       Remove
        'Type:         Sub
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  Remove an object from the collection based
        '               on its key or index
        '---------------------------------------------------------------

        mcolTaxCreditAdvance.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        ' Runs from Count down to 1 so each index exists when used. Nothing happens on an empty
        ' collection.
        For intLp = mcolTaxCreditAdvance.Count To 1 Step -1
            mcolTaxCreditAdvance.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolTaxCreditAdvance = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolTaxCreditAdvance = Nothing
    End Sub

    ''' <summary>
    ''' Runs when the garbage collector finalizes the object, not when the last reference is
    ''' dropped.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region ' Methods

#Region " Properties "
    ''' <summary>
    ''' Exposes the inner Collection, not a copy; anything done through it is seen by Item and
    ''' Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTaxCreditAdvance
        End Get
    End Property
#End Region

End Class
