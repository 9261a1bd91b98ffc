' Carries one record's report settings between callers as a plain object. Each of the eight public
' properties wraps one private field and stores and returns its value unchanged, with no
' validation. clsCompanyAutomatedReports.Add creates instances with the default constructor and
' can key them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' Registered for COM under this ProgId, which late-bound clients use to create the object by name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyAutomatedReport")> Public Class clsCompanyAutomatedReport
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyAutomatedReport
    ' DateTime : 21/09/2016 13:49
    ' Purpose : Data class for table tblCompanyAutomatedReport
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReport"

    ''' <summary>
    ''' All numeric fields are 64-bit Long and read 0 until assigned.
    ''' </summary>
    Private mlngPKCompanyAutomatedReport As Long
    Private mlngFKCompany As Long
    Private mlngReportNumber As Long
    ''' <summary>
    ''' EnumAction and enmRecipient are held as plain Long, so any number is accepted. Nothing here
    ''' limits them to a defined set of values.
    ''' </summary>
    Private mlngEnumAction As Long
    ''' <summary>
    ''' CheckingReport and FinalReport are independent flags. This class allows both to be True at
    ''' once, or both False.
    ''' </summary>
    Private mblnCheckingReport As Boolean
    Private mblnFinalReport As Boolean
    Private mlngFKLUPayFrequency As Long
    Private mlngenmRecipient As Long

    Property PKCompanyAutomatedReport() As Long
        Get
            PKCompanyAutomatedReport = mlngPKCompanyAutomatedReport
        End Get
        Set(ByVal lngNewValue As Long)
            mlngPKCompanyAutomatedReport = lngNewValue
        End Set
    End Property

    Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    Property ReportNumber() As Long
        Get
            ReportNumber = mlngReportNumber
        End Get
        Set(ByVal lngNewValue As Long)
            mlngReportNumber = lngNewValue
        End Set
    End Property

    Property EnumAction() As Long
        Get
            EnumAction = mlngEnumAction
        End Get
        Set(ByVal lngNewValue As Long)
            mlngEnumAction = lngNewValue
        End Set
    End Property

    Property CheckingReport() As Boolean
        Get
            CheckingReport = mblnCheckingReport
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCheckingReport = NewValue
        End Set
    End Property

    Property FinalReport() As Boolean
        Get
            FinalReport = mblnFinalReport
        End Get
        Set(ByVal NewValue As Boolean)
            mblnFinalReport = NewValue
        End Set
    End Property

    Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKLUPayFrequency = lngNewValue
        End Set
    End Property

    Property enmRecipient() As Long
        Get
            enmRecipient = mlngenmRecipient
        End Get
        Set(ByVal lngNewValue As Long)
            mlngenmRecipient = lngNewValue
        End Set
    End Property

End Class
