''' <summary>
''' Details of one real-time tax submission: its own key, a key to a log row, and company names. COM
''' clients create it by this ProgId, so the ProgId must stay as written.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsRTIDetails")> _
Public Class clsRTIDetails

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsRTIDetails"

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
    Private mlngPKRTIDetails As Long
    ''' <summary>
    ''' Long key that reads 0 until set. Nothing here checks that the log row it names exists.
    ''' </summary>
    Private mlngFKRTILog As Long
    ''' <summary>
    ''' A single String, kept exactly as assigned. No splitting into separate names or trimming
    ''' happens here, and it is Nothing until set.
    ''' </summary>
    Private mstrCompanyNames As String

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public Property PKRTIDetails() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return PKRTIDetails
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            PKRTIDetails = mlngPKRTIDetails

        End Get
        Set(ByVal plngPKRTIDetails As Long)

            '*******************************************************************************
            'PURPOSE: set PKRTIDetails
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngPKRTIDetails = plngPKRTIDetails

        End Set
    End Property
    ''' <summary>
    ''' Several details rows may share one FKRTILog value; nothing here prevents that.
    ''' </summary>
    Public Property FKRTILog() As Long
        Get

            '*******************************************************************************
            'PURPOSE: return FKRTILog
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            FKRTILog = mlngFKRTILog

        End Get
        Set(ByVal plngFKRTILog As Long)

            '*******************************************************************************
            'PURPOSE: set FKRTILog
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mlngFKRTILog = plngFKRTILog

        End Set
    End Property
    ''' <summary>
    ''' Returns the stored text unchanged. Several names in one value are not separated or counted
    ''' here.
    ''' </summary>
    Public Property CompanyNames() As String
        Get

            '*******************************************************************************
            'PURPOSE: return CompanyNames
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            CompanyNames = mstrCompanyNames

        End Get
        Set(ByVal pstrCompanyNames As String)

            '*******************************************************************************
            'PURPOSE: set CompanyNames
            '
            'MODIFICATION HISTORY:
            'Date       Repaired By     Reason
            '
            '*******************************************************************************
            mstrCompanyNames = pstrCompanyNames

        End Set
    End Property
End Class
