''' <summary>
''' Links one message's text to a company, an employee and a user. It has no field pointing to a
''' clsReportMessage row, so the full text is stored here. COM clients create it by this ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportMessageLink")> _
Public Class clsReportMessageLink

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportMessageLink"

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
    Private mlngPKReportMessageLink As Long

    ''' <summary>
    ''' All three keys are Long and read 0 until set. Nothing here checks that they refer to
    ''' existing rows.
    ''' </summary>
    Private mlngFKCompany As Long

    ''' <summary>
    ''' A zero employee key is stored like any other value and is not treated as missing.
    ''' </summary>
    Private mlngFKEmployee As Long

    Private mlngFKUser As Long

    ''' <summary>
    ''' Holds the text as assigned. It is Nothing until set, which is not the same as an empty
    ''' string.
    ''' </summary>
    Private mstrMessage As String

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public Property PKReportMessageLink() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return PKReportMessageLink
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            PKReportMessageLink = mlngPKReportMessageLink

        End Get
        Set(ByVal plngPKReportMessageLink As Long)

            '*******************************************************************************
            'PURPOSE: set PKReportMessageLink
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngPKReportMessageLink = plngPKReportMessageLink

        End Set
    End Property

    ''' <summary>
    ''' Every setter stores its value unchecked, so a link can be saved with any combination of
    ''' keys.
    ''' </summary>
    Public Property FKCompany() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return FKCompany
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            FKCompany = mlngFKCompany

        End Get
        Set(ByVal plngFKCompany As Long)

            '*******************************************************************************
            'PURPOSE: set FKCompany
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngFKCompany = plngFKCompany

        End Set
    End Property

    ''' <summary>
    ''' Several links may share the same employee; nothing here prevents duplicates.
    ''' </summary>
    Public Property FKEmployee() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return FKEmployee
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            FKEmployee = mlngFKEmployee

        End Get
        Set(ByVal plngFKEmployee As Long)

            '*******************************************************************************
            'PURPOSE: set FKEmployee
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngFKEmployee = plngFKEmployee

        End Set
    End Property

    Public Property FKUser() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return FKUser
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            FKUser = mlngFKUser

        End Get
        Set(ByVal plngFKUser As Long)

            '*******************************************************************************
            'PURPOSE: set FKUser
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngFKUser = plngFKUser

        End Set
    End Property

    ''' <summary>
    ''' Returns the text exactly as set, with no formatting applied.
    ''' </summary>
    Public Property Message() As String
        Get

            '*******************************************************************************
            'PURPOSE: return Message
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            Message = mstrMessage

        End Get
        Set(ByVal pstrMessage As String)

            '*******************************************************************************
            'PURPOSE: set Message
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mstrMessage = pstrMessage

        End Set
    End Property
End Class
