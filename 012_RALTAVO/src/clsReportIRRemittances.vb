''' <summary>
''' Keyed list of clsReportIRRemittance rows built on Microsoft.VisualBasic.Collection. Positions
''' start at 1 and string keys match without regard to case. COM clients create the list by this
''' ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportIRRemittances_NET.clsReportIRRemittances")> _
Public Class clsReportIRRemittances

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportIRRemittances"

    '--------------------------------------------------------------------------------
    ' Control the mimimum level of error traping tolerated
    'NOTE: method vary from sub to sub
    '
    ' LEVEL   OPERATION                     SEVERITY    NOTES
    '   0   Abnormal error with impact to    Severe    Report error to software author
    '       critical part of the product.
    '
    '   1   A non-critical function failed.  Medium    Failure should not stop
    ' Notify the user of non-critical error.
    '--------------------------------------------------------------------------------
    ' TEMPLATE_INFO_TYPE="BusinessLogicError"


    '--------------------------------------------------------------------------------
    'DECARATIONS
    '--------------------------------------------------------------------------------
    Private mcolReportIRRemittance As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live inner collection, not a copy. Adding or removing through it changes
            ' this list directly, and anything added that way that is not a clsReportIRRemittance
            ' fails when read back through Item.
            CollectionObj = mcolReportIRRemittance
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportIRRemittance

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsReportIRRemittance
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' A new row is created on every call; Add never looks up or reuses an existing row.
        Dim pclsReportIRRemittance As New clsReportIRRemittance

        ' An empty key and a key of Nothing both have length 0, so either one adds the row without
        ' a key. Such a row can then be reached only by position.
        If Len(vstrKey) = 0 Then
            mcolReportIRRemittance.Add(pclsReportIRRemittance)
        Else
            ' A key already present raises an error here. The row is not added, and the handler
            ' below passes the error on.
            mcolReportIRRemittance.Add(pclsReportIRRemittance, vstrKey)
        End If

        Add = pclsReportIRRemittance
        ' Only the local reference is cleared; the collection and the return value still hold the
        ' row.
        pclsReportIRRemittance = Nothing

        ' Stops a successful call from running on into the error handler.
        Exit Function

Add_Error:

        With Err
            ' Only errors whose Source is this assembly get the module and method name. Errors
            ' from any other source keep their own Source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Re-raised with the original number and description, so callers can still test
            ' Err.Number.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' This is the default property, so both list(1) and list("key") work. A number selects by
    ''' position from 1, and a string, even "3", selects by key. With no handler, a missing index or
    ''' key raises straight to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportIRRemittance
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsReportIRRemittance
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolReportIRRemittance.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Also counts items added through CollectionObj.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get

            '*******************************************************************************
            'PURPOSE:   Get count of items in the collection
            '
            'PARAMETERS:    none
            '
            'RETURNS:   Integer
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Count = mcolReportIRRemittance.Count

        End Get
    End Property

    ''' <summary>
    ''' With no handler, a missing index or key raises straight to the caller. After a removal,
    ''' every later position moves down by one.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        '*******************************************************************************
        'PURPOSE:   Remove object from collection
        '
        'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
        '               an integer index of the element required)
        '
        'RETURNS:   nothing
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        mcolReportIRRemittance.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        '*******************************************************************************
        'PURPOSE:   Clear the collection
        '
        'PARAMETERS:    none
        '
        'RETURNS:   nothing
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        Dim lintCnt As Integer

        ' Removing from the last index downward keeps each remaining index valid. Counting upward
        ' would reach indexes beyond the shrinking count. On an empty list the loop does not run.
        For lintCnt = mcolReportIRRemittance.Count To 1 Step -1
            mcolReportIRRemittance.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Creates the inner collection that every other member assumes exists.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        '*******************************************************************************
        'PURPOSE:   Initialize object
        '
        '   Description of code:
        '   If the records are be kept in a collection class then
        '   We need to create the collection class when the de class instance is
        '   created.
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        mcolReportIRRemittance = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Must run in every constructor, or Add, Count and Clear would meet a collection that is
        ' Nothing.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        '*******************************************************************************
        'PURPOSE:   Terminate object
        '
        '   Description of code:
        '   If the records are kept in a collection class then
        '   We need to clear all the collection records and set its reference
        '       the Nothing when  the class instance is destroyed.
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        Call Clear()

        ' After this the inner collection is Nothing, so no member can be used on this instance
        ' afterward.
        mcolReportIRRemittance = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' Runs only when the garbage collector finalizes the instance, at a time this code does
        ' not control.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
