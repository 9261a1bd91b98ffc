''' <summary>
''' Keyed list of clsReport rows on a Microsoft.VisualBasic.Collection. Positions start at 1 and
''' keys ignore case. COM clients create it by this ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReports_NET.clsReports")> _
Public Class clsReports

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReports"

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
    Private mcolReport As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, not a copy. Items added through it skip Add, and any
            ' that are not clsReport fail on reading through Item.
            CollectionObj = mcolReport
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReport

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsReport
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' Creates a new report object every time Add is called.
        Dim pclsReport As New clsReport

        ' Both "" and Nothing count as no key, so the report is stored without a key and can be
        ' reached only by position.
        If Len(vstrKey) = 0 Then
            mcolReport.Add(pclsReport)
        Else
            ' A key already in use raises an error. The report is not stored, and the handler
            ' passes the error to the caller.
            mcolReport.Add(pclsReport, vstrKey)
        End If

        Add = pclsReport
        ' Clears only the local reference; the collection and the caller still hold the report.
        pclsReport = Nothing

        ' Skips the handler when the add succeeded.
        Exit Function

Add_Error:

        With Err
            ' Only errors whose Source is this assembly get the module and method name. Others
            ' keep their Source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' Passes on the same number and description so callers can still branch on them.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Default property. A number is a position counted from 1, and a string is a key even when it
    ''' holds digits. With no handler, a missing entry raises to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReport
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsReport
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolReport.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Reflects every stored item, including those added through CollectionObj.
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

            Count = mcolReport.Count

        End Get
    End Property

    ''' <summary>
    ''' A bad key or index raises straight to the caller. Later positions shift down by one after
    ''' each removal.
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

        mcolReport.Remove(vvntIndexOrKey)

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

        ' Removing from the highest index down means the index in use always exists. On an empty
        ' collection nothing runs.
        For lintCnt = mcolReport.Count To 1 Step -1
            mcolReport.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Makes the collection that every other member needs.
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

        mcolReport = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Every constructor must call this so that the collection exists before first use.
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

        ' After this the collection reference is Nothing and the list can no longer be used.
        mcolReport = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' The garbage collector decides when this runs.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
