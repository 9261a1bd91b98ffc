''' <summary>
''' Keyed list of clsReportMessage rows on a Microsoft.VisualBasic.Collection. Indexes start at 1
''' and keys ignore case. COM clients create it by this ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportMessages")> _
Public Class clsReportMessages

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportMessages"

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
    Private mcolReportMessage As Collection

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Exposes the live collection rather than a copy. Edits through it change this list,
            ' and items that are not clsReportMessage fail when read through Item.
            CollectionObj = mcolReportMessage
        End Get
    End Property

    '--------------------------------------------------------------------------------
    'METHOD DECLARATION
    '--------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportMessage

        '*******************************************************************************
        'PURPOSE:   Add a new object to the collection
        '
        'PARAMETERS:    Optional key (a unique key to bw used as index into collection)
        '
        'RETURNS:   clsReportMessage
        '
        'MODIFICATION HISTORY:
        'Date           Reason
        'Dec 3, 2005    Add error trapping and comments
        'Dec 28, 2005   Allign with templates
        '*******************************************************************************

        On Error GoTo Add_Error

        ' A new message object is made on every call.
        Dim pclsReportMessage As New clsReportMessage

        ' "" and Nothing both have length 0 and add the message without a key, so it can then be
        ' reached only by position.
        If Len(vstrKey) = 0 Then
            mcolReportMessage.Add(pclsReportMessage)
        Else
            ' Adding a key that already exists raises an error. The message is not stored and the
            ' error goes to the caller.
            mcolReportMessage.Add(pclsReportMessage, vstrKey)
        End If

        Add = pclsReportMessage
        ' Only the local variable is released; the collection and the caller still refer to the
        ' message.
        pclsReportMessage = Nothing

        ' Leaves before the handler so that a successful add raises nothing.
        Exit Function

Add_Error:

        With Err
            ' Source is renamed only when it equals this assembly's name. Errors from elsewhere
            ' keep their Source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            ' The original error number and description reach the caller unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Default property taking a position from 1 or a string key. A numeric string such as "2" is
    ''' treated as a key, not a position. With no handler, a missing entry raises to the caller.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportMessage
        Get

            '*******************************************************************************
            'PURPOSE:   Get item based on index or key
            '
            'PARAMETERS:    vvntIndexOrKey (This can either be a unique string key or
            '               an integer index of the element required)
            '
            'RETURNS:   clsReportMessage
            '
            'MODIFICATION HISTORY:
            'Date           Reason
            'Dec 3, 2005    Add error trapping and comments
            'Dec 28, 2005   Allign with templates
            '*******************************************************************************

            Item = mcolReportMessage.Item(vvntIndexOrKey)

        End Get
    End Property

    ''' <summary>
    ''' Includes items placed through CollectionObj.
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

            Count = mcolReportMessage.Count

        End Get
    End Property

    ''' <summary>
    ''' No handler here, so a bad key or index raises to the caller. Removing an item shifts every
    ''' later position down by one.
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

        mcolReportMessage.Remove(vvntIndexOrKey)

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

        ' Counting down from the last index keeps every index valid while items are removed. On an
        ' empty collection the loop is skipped.
        For lintCnt = mcolReportMessage.Count To 1 Step -1
            mcolReportMessage.Remove(lintCnt)
        Next

    End Sub

    ''' <summary>
    ''' Builds the collection that all other members expect to exist.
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

        mcolReportMessage = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' Every constructor must make this call before the list is used.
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

        ' The instance is unusable after this, because the collection is now Nothing.
        mcolReportMessage = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        ' Finalization timing is decided by the garbage collector, not by this code.
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
