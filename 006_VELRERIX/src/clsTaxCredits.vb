Imports System.Runtime.InteropServices
''' <summary>
''' COM clients create this collection by this ProgID, so the string must stay the same.
''' </summary>
<ProgId("clsTaxCredits_NET.clsTaxCredits")>
Public Class clsTaxCredits

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxCredits"

#End Region

#Region " Variables "

    Private mcolTaxCredit As Collection

#End Region ' Variables

#Region " Methods "

    ''' <summary>
    ''' Returns the new clsTaxCredit already in the collection. An empty key leaves it findable only
    ''' by position. A key already used, ignoring case, raises an error and stores nothing.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxCredit

        '---------------------------------------------------------------
        'Method:       Add
        'Type:         clsTaxCredit (function)
        'Arguments:    vstrKey (string, optional, by value)
        'Description:  Add a new clsTaxCredit object to the collection
        '               Return a reference to the new object.
        '---------------------------------------------------------------

        Dim objTaxCredit As clsTaxCredit

        On Error GoTo ErrorTrap

        objTaxCredit = New clsTaxCredit
        If Len(vstrKey) = 0 Then
            mcolTaxCredit.Add(objTaxCredit)
        Else
            mcolTaxCredit.Add(objTaxCredit, vstrKey)
        End If
        Add = objTaxCredit

TidyAndExit:
        ' Only the local reference goes; the stored credit and the returned one are one instance.
        objTaxCredit = Nothing
        Exit Function
ErrorTrap:
        With Err
            ' Errors from this assembly are given this method's name; errors from elsewhere keep
            ' their own source. Both are raised again with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsTaxCredits.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxCredit

        '---------------------------------------------------------------
        'Method:       Item
        'Type:         clsTaxCredit (function)
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  This is the default property and it returns a
        '               reference to an object in the collection based
        '               on its key or index
        '---------------------------------------------------------------

        Get
            ' A String selects by key, a number by 1-based position. A miss raises an error.
            Item = mcolTaxCredit.Item(vvntIndexOrKey)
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
            Count = mcolTaxCredit.Count()
        End Get
    End Property

    ''' <summary>
    ''' The inner Collection itself is returned, so additions or removals through it change this
    ''' collection.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTaxCredit
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '---------------------------------------------------------------
        'Method:       Remove
        'Type:         Sub
        'Arguments:    vvntIndexOrKey (object, by value)
        'Description:  Remove an object from the collection based
        '               on its key or index
        '---------------------------------------------------------------

        mcolTaxCredit.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '---------------------------------------------------------------
        'Method:       Clear
        'Type:         Sub
        'Arguments:    None
        'Description:  Clear the whole collection
        '---------------------------------------------------------------

        Dim intLp As Integer

        For intLp = mcolTaxCredit.Count To 1 Step -1
            ' Index-based removal from the top keeps lower indexes valid. An empty collection
            ' skips the loop.
            mcolTaxCredit.Remove(intLp)
        Next intLp

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolTaxCredit = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolTaxCredit = Nothing
    End Sub

    ''' <summary>
    ''' The garbage collector chooses when this runs, so the clear here is not tied to the end of
    ''' use.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
#End Region ' Methods

End Class
