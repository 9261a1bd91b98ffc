''' <summary>
''' One report message definition, made up of a key, a numeric type, a name and its text. COM
''' clients create it by this ProgId, so the ProgId must stay as written.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportMessage")> _
Public Class clsReportMessage

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportMessage"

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
    'DECARATION
    '--------------------------------------------------------------------------------
    'local variable(s) to hold property value(s)
    Private mlngPKReportMessage As Long

    ''' <summary>
    ''' Stored as a plain Long. Any value is accepted, and no enum type is checked here despite the
    ''' name.
    ''' </summary>
    Private mlngMessageTypeEnum As Long

    ''' <summary>
    ''' Nothing until assigned. No uniqueness of names is enforced here.
    ''' </summary>
    Private mstrMessageName As String

    ''' <summary>
    ''' The text is kept exactly as given. This class neither fills nor checks any placeholder in
    ''' it.
    ''' </summary>
    Private mstrMessageWithPlaceHolders As String

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public Property PKReportMessage() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return PKReportMessage
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            PKReportMessage = mlngPKReportMessage

        End Get
        Set(ByVal plngPKReportMessage As Long)

            '*******************************************************************************
            'PURPOSE: set PKReportMessage
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngPKReportMessage = plngPKReportMessage

        End Set
    End Property

    ''' <summary>
    ''' The setter takes any Long, including values that match no message type.
    ''' </summary>
    Public Property MessageTypeEnum() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return MessageTypeEnum
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            MessageTypeEnum = mlngMessageTypeEnum

        End Get
        Set(ByVal plngMessageTypeEnum As Long)

            '*******************************************************************************
            'PURPOSE: set MessageTypeEnum
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngMessageTypeEnum = plngMessageTypeEnum

        End Set
    End Property

    ''' <summary>
    ''' Stores the name unchanged, with no trimming or case change.
    ''' </summary>
    Public Property MessageName() As String
        Get

            '*******************************************************************************
            'PURPOSE: return MessageName
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            MessageName = mstrMessageName

        End Get
        Set(ByVal pstrMessageName As String)

            '*******************************************************************************
            'PURPOSE: set MessageName
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mstrMessageName = pstrMessageName

        End Set
    End Property

    ''' <summary>
    ''' Returns the stored text with its placeholders still unfilled.
    ''' </summary>
    Public Property MessageWithPlaceHolders() As String
        Get

            '*******************************************************************************
            'PURPOSE: return MessageWithPlaceHolders
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            MessageWithPlaceHolders = mstrMessageWithPlaceHolders

        End Get
        Set(ByVal pstrMessageWithPlaceHolders As String)

            '*******************************************************************************
            'PURPOSE: set MessageWithPlaceHolders
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mstrMessageWithPlaceHolders = pstrMessageWithPlaceHolders

        End Set
    End Property
End Class
