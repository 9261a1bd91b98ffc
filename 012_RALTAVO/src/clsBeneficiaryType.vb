' Holds one beneficiary type as a key and a text value, both exposed as read-write properties with
' no checks. clsBeneficiaryTypes creates these and groups them.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsBeneficiaryType")> _
Public Class clsBeneficiaryType

'=======================================================================
'clsBeneficiaryType
'
'Handling for retrieval and maintenance of BeneficiaryType and its properties.
'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsBeneficiaryType"

    ''' <summary>
    ''' The key starts at 0 and the text starts as Nothing until they are set.
    ''' </summary>
    Private mlngPKBeneficiaryType As Long
    Private mstrBeneficiaryType As String


Public Property PKBeneficiaryType() As Long
    Get
        PKBeneficiaryType = mlngPKBeneficiaryType
    End Get
    Set(vlngNewValue As Long)
        mlngPKBeneficiaryType = vlngNewValue
    End Set
End Property
Public Property BeneficiaryType()  As String
    Get
        BeneficiaryType = mstrBeneficiaryType
    End Get
    Set(vstrNewValue As String)
        mstrBeneficiaryType = vstrNewValue
    End Set
End Property


End Class
