''' <summary>
''' Keyed list of clsReportMessageLink rows on a Microsoft.VisualBasic.Collection. Positions start
''' at 1 and keys match without regard to case. COM clients create it by this ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportMessageLinks")> _
Public Class clsReportMessageLinks

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportMessageLinks"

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

    '**********************************************************************************
    '   COMMENTS:   Business Logic information
    '
    '**********************************************************************************

    '--------------------------------------------------------------------------------
    'DECARATIONS
    '--------------------------------------------------------------------------------
    Private mcolReportMessageLink As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Hands out the inner collection itself. Changes made through it bypass Add, and any
            ' non-clsReportMessageLink item placed there fails when read through Item.
            CollectionObj = mcolReportMessageLink
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportMessageLink

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsReportMessageLink
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' Each call builds a new link; nothing is looked up or reused.
        Dim pclsReportMessageLink As New clsReportMessageLink

        ' Length 0 covers both "" and Nothing, and in either case the link is added with no key.
        ' Keyless links can be reached only by position.
        If Len(vstrKey) = 0 Then
            mcolReportMessageLink.Add(pclsReportMessageLink)
        Else
            ' A duplicate key raises an error and the link is not stored. The handler passes that
            ' error to the caller.
            mcolReportMessageLink.Add(pclsReportMessageLink, vstrKey)
        End If

        Add = pclsReportMessageLink
        ' The collection and the return value keep the link; only this local reference is
        ' released.
        pclsReportMessageLink = Nothing

        ' Keeps a successful call out of the handler below.
        Exit Function

Add_Error:

        With Err
            ' The module and method name replace Source only when Source is this assembly's name.
            ' Other sources are left intact.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Keeps the original number and description so callers can still act on Err.Number.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Default property, so links(1) and links("k") both work. A number is a position from 1, while
    ''' a string, even a numeric one, is a key. A missing entry raises to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportMessageLink
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsReportMessageLink
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolReportMessageLink.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Counts every item, including those added through CollectionObj.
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

            Count = mcolReportMessageLink.Count

        End Get
    End Property

    ''' <summary>
    ''' A missing key or index raises to the caller unchanged. Positions after the removed item each
    ''' drop by one.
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

        mcolReportMessageLink.Remove(vvntIndexOrKey)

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

        ' Working from the end keeps each index in range as the collection shrinks. Going forward
        ' would pass indexes that no longer exist. On an empty list the loop does not run.
        For lintCnt = mcolReportMessageLink.Count To 1 Step -1
            mcolReportMessageLink.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Creates the inner collection that every member depends on.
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

        mcolReportMessageLink = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Any added constructor must call this too, or the members would meet a collection that is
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

        ' The list cannot be used after this, since the collection reference is now Nothing.
        mcolReportMessageLink = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' Called by the garbage collector at an undetermined time, not when the last reference is
        ' dropped.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
