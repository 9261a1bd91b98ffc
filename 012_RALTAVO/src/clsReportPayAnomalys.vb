''' <summary>
''' Keyed list of clsReportPayAnomaly rows on a Microsoft.VisualBasic.Collection, with positions
''' from 1 and keys matched without regard to case. Its ProgId prefix matches its own class name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportPayAnomalys_NET.clsReportPayAnomalys")> _
Public Class clsReportPayAnomalys

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportPayAnomalys"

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
    Private mcolReportPayAnomaly As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Gives out the inner collection itself. Anything added through it that is not a
            ' clsReportPayAnomaly fails later when read through Item.
            CollectionObj = mcolReportPayAnomaly
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportPayAnomaly

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsReportPayAnomaly
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' Always a new anomaly object; existing entries are never reused.
        Dim pclsReportPayAnomaly As New clsReportPayAnomaly

        ' A zero-length key, whether "" or Nothing, adds the anomaly without a key, so it can be
        ' reached only by position.
        If Len(vstrKey) = 0 Then
            mcolReportPayAnomaly.Add(pclsReportPayAnomaly)
        Else
            ' A repeated key raises an error and nothing is added. The handler passes the error
            ' on.
            mcolReportPayAnomaly.Add(pclsReportPayAnomaly, vstrKey)
        End If

        Add = pclsReportPayAnomaly
        ' Releasing the local reference leaves the stored and returned object intact.
        pclsReportPayAnomaly = Nothing

        ' Prevents a successful add from falling into the handler.
        Exit Function

Add_Error:

        With Err
            ' The module and method name are put on Source only when Source is this assembly's
            ' name.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Same number and description as the original error, so callers can still test them.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Default property. An integer picks a position from 1 and a string picks a key, even if it
    ''' looks like a number. A missing entry raises to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportPayAnomaly
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsReportPayAnomaly
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolReportPayAnomaly.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Counts all stored items, whichever way they were added.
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

            Count = mcolReportPayAnomaly.Count

        End Get
    End Property

    ''' <summary>
    ''' A missing key or index raises to the caller. After removal, the later positions each fall by
    ''' one.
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

        mcolReportPayAnomaly.Remove(vvntIndexOrKey)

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

        ' Removing from the end backward keeps each index in range. On an empty list the loop does
        ' nothing.
        For lintCnt = mcolReportPayAnomaly.Count To 1 Step -1
            mcolReportPayAnomaly.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Creates the inner collection every member relies on.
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

        mcolReportPayAnomaly = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Needed in every constructor so that no member meets a collection that is Nothing.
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

        ' Once this runs the list has no collection left, so no member may be used afterward.
        mcolReportPayAnomaly = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' Runs only when the garbage collector finalizes the object.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
