''' <summary>
''' Keyed list of clsRTIDetails rows on a Microsoft.VisualBasic.Collection, with positions from 1
''' and keys compared without regard to case. COM clients create it by this ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsRTIDetailss")> _
Public Class clsRTIDetailss

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsRTIDetailss"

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
    Private mcolRTIDetails As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Hands back the inner collection itself. Changes made through it affect this list,
            ' and items that are not clsRTIDetails fail when read through Item.
            CollectionObj = mcolRTIDetails
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsRTIDetails

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsRTIDetails
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' A new details object is created for each call.
        Dim pclsRTIDetails As New clsRTIDetails

        ' A key of "" or Nothing has length 0, so the row goes in without a key and can be reached
        ' only by position.
        If Len(vstrKey) = 0 Then
            mcolRTIDetails.Add(pclsRTIDetails)
        Else
            ' A duplicate key raises an error and the row is not added. The handler re-raises that
            ' error to the caller.
            mcolRTIDetails.Add(pclsRTIDetails, vstrKey)
        End If

        Add = pclsRTIDetails
        ' The stored and returned row survives; only the local reference is dropped.
        pclsRTIDetails = Nothing

        ' Returns before the handler so that a successful call raises nothing.
        Exit Function

Add_Error:

        With Err
            ' Source gets the module and method name only when it equals this assembly's name.
            ' Errors from other sources keep theirs.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Re-raises with the original number and description unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Default property. Numbers select positions from 1 and strings select keys, so "1" is a key,
    ''' not the first row. A missing entry raises to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRTIDetails
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsRTIDetails
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolRTIDetails.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Also counts rows added through CollectionObj.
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

            Count = mcolRTIDetails.Count

        End Get
    End Property

    ''' <summary>
    ''' A missing index or key raises to the caller. Each later row moves one position down after a
    ''' removal.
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

        mcolRTIDetails.Remove(vvntIndexOrKey)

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

        ' Going from the last index to the first keeps every index valid while the count falls. On
        ' an empty list the loop is skipped.
        For lintCnt = mcolRTIDetails.Count To 1 Step -1
            mcolRTIDetails.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Builds the collection used by all other members.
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

        mcolRTIDetails = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Any new constructor must also call this, or the members would find a collection that is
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

        ' The list is unusable once the collection is set to Nothing.
        mcolRTIDetails = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' Runs when the garbage collector finalizes the instance, at a time this code does not
        ' choose.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
